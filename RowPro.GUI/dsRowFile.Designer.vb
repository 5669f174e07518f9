Option Strict Off
Option Explicit On

<Global.System.Serializable(),  _
 Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet"),  _
 Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 Global.System.Xml.Serialization.XmlRootAttribute("dsRowFile"),  _
 Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 Global.System.ComponentModel.ToolboxItem(true),  _
 Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
Partial Public Class dsRowFile
    Inherits Global.System.Data.DataSet
    
    Private tableRowfile As RowfileDataTable
    
    Private tableRower As RowerDataTable
    
    Private tableVisual As VisualDataTable
    
    Private tableSession As SessionDataTable
    
    Private tableTimeZone As TimeZoneDataTable
    
    Private tableStroke As StrokeDataTable
    
    Private tableLog As LogDataTable
    
    Private relationRowfile_Rower As Global.System.Data.DataRelation
    
    Private relationRowfile_Visual As Global.System.Data.DataRelation
    
    Private relationRowfile_Session As Global.System.Data.DataRelation
    
    Private relationSession_TimeZone As Global.System.Data.DataRelation
    
    Private relationRowfile_Stroke As Global.System.Data.DataRelation
    
    Private relationRowfile_Log As Global.System.Data.DataRelation
    
    Private _schemaSerializationMode As Global.System.Data.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("Rowfile")) Is Nothing) Then
                MyBase.Tables.Add(New RowfileDataTable(ds.Tables("Rowfile")))
            End If
            If (Not (ds.Tables("Rower")) Is Nothing) Then
                MyBase.Tables.Add(New RowerDataTable(ds.Tables("Rower")))
            End If
            If (Not (ds.Tables("Visual")) Is Nothing) Then
                MyBase.Tables.Add(New VisualDataTable(ds.Tables("Visual")))
            End If
            If (Not (ds.Tables("Session")) Is Nothing) Then
                MyBase.Tables.Add(New SessionDataTable(ds.Tables("Session")))
            End If
            If (Not (ds.Tables("TimeZone")) Is Nothing) Then
                MyBase.Tables.Add(New TimeZoneDataTable(ds.Tables("TimeZone")))
            End If
            If (Not (ds.Tables("Stroke")) Is Nothing) Then
                MyBase.Tables.Add(New StrokeDataTable(ds.Tables("Stroke")))
            End If
            If (Not (ds.Tables("Log")) Is Nothing) Then
                MyBase.Tables.Add(New LogDataTable(ds.Tables("Log")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New Global.System.Xml.XmlTextReader(New Global.System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As Global.System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Rowfile() As RowfileDataTable
        Get
            Return Me.tableRowfile
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Rower() As RowerDataTable
        Get
            Return Me.tableRower
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Visual() As VisualDataTable
        Get
            Return Me.tableVisual
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Session() As SessionDataTable
        Get
            Return Me.tableSession
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property TimeZone() As TimeZoneDataTable
        Get
            Return Me.tableTimeZone
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Stroke() As StrokeDataTable
        Get
            Return Me.tableStroke
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.Browsable(false),  _
     Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Log() As LogDataTable
        Get
            Return Me.tableLog
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.BrowsableAttribute(true),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As Global.System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As Global.System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.ComponentModel.DesignerSerializationVisibilityAttribute(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As Global.System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As Global.System.Data.DataSet
        Dim cln As dsRowFile = CType(MyBase.Clone,dsRowFile)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As Global.System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = Global.System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As Global.System.Data.DataSet = New Global.System.Data.DataSet()
            ds.ReadXml(reader)
            If (Not (ds.Tables("Rowfile")) Is Nothing) Then
                MyBase.Tables.Add(New RowfileDataTable(ds.Tables("Rowfile")))
            End If
            If (Not (ds.Tables("Rower")) Is Nothing) Then
                MyBase.Tables.Add(New RowerDataTable(ds.Tables("Rower")))
            End If
            If (Not (ds.Tables("Visual")) Is Nothing) Then
                MyBase.Tables.Add(New VisualDataTable(ds.Tables("Visual")))
            End If
            If (Not (ds.Tables("Session")) Is Nothing) Then
                MyBase.Tables.Add(New SessionDataTable(ds.Tables("Session")))
            End If
            If (Not (ds.Tables("TimeZone")) Is Nothing) Then
                MyBase.Tables.Add(New TimeZoneDataTable(ds.Tables("TimeZone")))
            End If
            If (Not (ds.Tables("Stroke")) Is Nothing) Then
                MyBase.Tables.Add(New StrokeDataTable(ds.Tables("Stroke")))
            End If
            If (Not (ds.Tables("Log")) Is Nothing) Then
                MyBase.Tables.Add(New LogDataTable(ds.Tables("Log")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, Global.System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As Global.System.Xml.Schema.XmlSchema
        Dim stream As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
        Me.WriteXmlSchema(New Global.System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return Global.System.Xml.Schema.XmlSchema.Read(New Global.System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tableRowfile = CType(MyBase.Tables("Rowfile"),RowfileDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRowfile) Is Nothing) Then
                Me.tableRowfile.InitVars
            End If
        End If
        Me.tableRower = CType(MyBase.Tables("Rower"),RowerDataTable)
        If (initTable = true) Then
            If (Not (Me.tableRower) Is Nothing) Then
                Me.tableRower.InitVars
            End If
        End If
        Me.tableVisual = CType(MyBase.Tables("Visual"),VisualDataTable)
        If (initTable = true) Then
            If (Not (Me.tableVisual) Is Nothing) Then
                Me.tableVisual.InitVars
            End If
        End If
        Me.tableSession = CType(MyBase.Tables("Session"),SessionDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSession) Is Nothing) Then
                Me.tableSession.InitVars
            End If
        End If
        Me.tableTimeZone = CType(MyBase.Tables("TimeZone"),TimeZoneDataTable)
        If (initTable = true) Then
            If (Not (Me.tableTimeZone) Is Nothing) Then
                Me.tableTimeZone.InitVars
            End If
        End If
        Me.tableStroke = CType(MyBase.Tables("Stroke"),StrokeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableStroke) Is Nothing) Then
                Me.tableStroke.InitVars
            End If
        End If
        Me.tableLog = CType(MyBase.Tables("Log"),LogDataTable)
        If (initTable = true) Then
            If (Not (Me.tableLog) Is Nothing) Then
                Me.tableLog.InitVars
            End If
        End If
        Me.relationRowfile_Rower = Me.Relations("Rowfile_Rower")
        Me.relationRowfile_Visual = Me.Relations("Rowfile_Visual")
        Me.relationRowfile_Session = Me.Relations("Rowfile_Session")
        Me.relationSession_TimeZone = Me.Relations("Session_TimeZone")
        Me.relationRowfile_Stroke = Me.Relations("Rowfile_Stroke")
        Me.relationRowfile_Log = Me.Relations("Rowfile_Log")
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsRowFile"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsRowFile.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = Global.System.Data.SchemaSerializationMode.IncludeSchema
        Me.tableRowfile = New RowfileDataTable()
        MyBase.Tables.Add(Me.tableRowfile)
        Me.tableRower = New RowerDataTable()
        MyBase.Tables.Add(Me.tableRower)
        Me.tableVisual = New VisualDataTable()
        MyBase.Tables.Add(Me.tableVisual)
        Me.tableSession = New SessionDataTable()
        MyBase.Tables.Add(Me.tableSession)
        Me.tableTimeZone = New TimeZoneDataTable()
        MyBase.Tables.Add(Me.tableTimeZone)
        Me.tableStroke = New StrokeDataTable()
        MyBase.Tables.Add(Me.tableStroke)
        Me.tableLog = New LogDataTable()
        MyBase.Tables.Add(Me.tableLog)
        Dim fkc As Global.System.Data.ForeignKeyConstraint
        fkc = New Global.System.Data.ForeignKeyConstraint("Rowfile_Rower", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableRower.Rowfile_IdColumn})
        Me.tableRower.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Rowfile_Visual", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableVisual.Rowfile_IdColumn})
        Me.tableVisual.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Rowfile_Session", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableSession.Rowfile_IdColumn})
        Me.tableSession.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Session_TimeZone", New Global.System.Data.DataColumn() {Me.tableSession.Session_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTimeZone.Session_IdColumn})
        Me.tableTimeZone.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Rowfile_Stroke", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableStroke.Rowfile_IdColumn})
        Me.tableStroke.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        fkc = New Global.System.Data.ForeignKeyConstraint("Rowfile_Log", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLog.Rowfile_IdColumn})
        Me.tableLog.Constraints.Add(fkc)
        fkc.AcceptRejectRule = Global.System.Data.AcceptRejectRule.None
        fkc.DeleteRule = Global.System.Data.Rule.Cascade
        fkc.UpdateRule = Global.System.Data.Rule.Cascade
        Me.relationRowfile_Rower = New Global.System.Data.DataRelation("Rowfile_Rower", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableRower.Rowfile_IdColumn}, false)
        Me.relationRowfile_Rower.Nested = true
        Me.Relations.Add(Me.relationRowfile_Rower)
        Me.relationRowfile_Visual = New Global.System.Data.DataRelation("Rowfile_Visual", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableVisual.Rowfile_IdColumn}, false)
        Me.relationRowfile_Visual.Nested = true
        Me.Relations.Add(Me.relationRowfile_Visual)
        Me.relationRowfile_Session = New Global.System.Data.DataRelation("Rowfile_Session", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableSession.Rowfile_IdColumn}, false)
        Me.relationRowfile_Session.Nested = true
        Me.Relations.Add(Me.relationRowfile_Session)
        Me.relationSession_TimeZone = New Global.System.Data.DataRelation("Session_TimeZone", New Global.System.Data.DataColumn() {Me.tableSession.Session_IdColumn}, New Global.System.Data.DataColumn() {Me.tableTimeZone.Session_IdColumn}, false)
        Me.relationSession_TimeZone.Nested = true
        Me.Relations.Add(Me.relationSession_TimeZone)
        Me.relationRowfile_Stroke = New Global.System.Data.DataRelation("Rowfile_Stroke", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableStroke.Rowfile_IdColumn}, false)
        Me.relationRowfile_Stroke.Nested = true
        Me.Relations.Add(Me.relationRowfile_Stroke)
        Me.relationRowfile_Log = New Global.System.Data.DataRelation("Rowfile_Log", New Global.System.Data.DataColumn() {Me.tableRowfile.Rowfile_IdColumn}, New Global.System.Data.DataColumn() {Me.tableLog.Rowfile_IdColumn}, false)
        Me.relationRowfile_Log.Nested = true
        Me.Relations.Add(Me.relationRowfile_Log)
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRowfile() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeRower() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeVisual() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSession() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeTimeZone() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeStroke() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeLog() As Boolean
        Return false
    End Function
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As Global.System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = Global.System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsRowFile = New dsRowFile()
        Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
        Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
        Dim any As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
            Try 
                Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                    s2.SetLength(0)
                    schema.Write(s2)
                    If (s1.Length = s2.Length) Then
                        s1.Position = 0
                        s2.Position = 0
                        
                        Do While ((s1.Position <> s1.Length)  _
                                    AndAlso (s1.ReadByte = s2.ReadByte))
                            
                            
                        Loop
                        If (s1.Position = s1.Length) Then
                            Return type
                        End If
                    End If
                    
                Loop
            Finally
                If (Not (s1) Is Nothing) Then
                    s1.Close
                End If
                If (Not (s2) Is Nothing) Then
                    s2.Close
                End If
            End Try
        End If
        xs.Add(dsSchema)
        Return type
    End Function
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <Global.System.Serializable(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Partial Public Class RowfileDataTable
        Inherits Global.System.Data.DataTable
        Implements Global.System.Collections.IEnumerable
        
        Private column_Date As Global.System.Data.DataColumn
        
        Private columnComment As Global.System.Data.DataColumn
        
        Private columnPassword As Global.System.Data.DataColumn
        
        Private columnID As Global.System.Data.DataColumn
        
        Private columnVersion As Global.System.Data.DataColumn
        
        Private columnRowfileId As Global.System.Data.DataColumn
        
        Private columnRowfile_Id As Global.System.Data.DataColumn
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Rowfile"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As Global.System.Data.DataTable)
            MyBase.New
            Me.TableName = table.TableName
            If (table.CaseSensitive <> table.DataSet.CaseSensitive) Then
                Me.CaseSensitive = table.CaseSensitive
            End If
            If (table.Locale.ToString <> table.DataSet.Locale.ToString) Then
                Me.Locale = table.Locale
            End If
            If (table.Namespace <> table.DataSet.Namespace) Then
                Me.Namespace = table.Namespace
            End If
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As Global.System.Runtime.Serialization.SerializationInfo, ByVal context As Global.System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property _DateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_Date
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property CommentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnComment
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PasswordColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnPassword
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property IDColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnID
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property VersionColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnVersion
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property RowfileIdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRowfileId
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Rowfile_IdColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnRowfile_Id
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As RowfileRow
            Get
                Return CType(Me.Rows(index),RowfileRow)
            End Get
        End Property
        
        Public Event RowfileRowChanging As RowfileRowChangeEventHandler
        
        Public Event RowfileRowChanged As RowfileRowChangeEventHandler
        
        Public Event RowfileRowDeleting As RowfileRowChangeEventHandler
        
        Public Event RowfileRowDeleted As RowfileRowChangeEventHandler
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddRowfileRow(ByVal row As RowfileRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddRowfileRow(ByVal _Date As Date, ByVal Comment As String, ByVal Password As String, ByVal ID As String, ByVal Version As String, ByVal RowfileId As String) As RowfileRow
            Dim rowRowfileRow As RowfileRow = CType(Me.NewRow,RowfileRow)
            Dim columnValuesArray() As Object = New Object() {_Date, Comment, Password, ID, Version, RowfileId, Nothing}
            rowRowfileRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowRowfileRow)
            Return rowRowfileRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As Global.System.Collections.IEnumerator Implements Global.System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As RowfileDataTable = CType(MyBase.Clone,RowfileDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New RowfileDataTable()
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.column_Date = MyBase.Columns("Date")
            Me.columnComment = MyBase.Columns("Comment")
            Me.columnPassword = MyBase.Columns("Password")
            Me.columnID = MyBase.Columns("ID")
            Me.columnVersion = MyBase.Columns("Version")
            Me.columnRowfileId = MyBase.Columns("RowfileId")
            Me.columnRowfile_Id = MyBase.Columns("Rowfile_Id")
        End Sub
        
    End Class
    
End Class
