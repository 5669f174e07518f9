'''<summary>
'''Represents a strongly typed in-memory cache of data.
'''</summary>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
 System.Serializable(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.ComponentModel.ToolboxItem(true),  _
 System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedDataSetSchema"),  _
 System.Xml.Serialization.XmlRootAttribute("dsPlanWeek"),  _
 System.ComponentModel.Design.HelpKeywordAttribute("vs.data.DataSet")>  _
Public Class dsPlanWeek
    Inherits System.Data.DataSet
    
    Private tablePlanWeek As PlanWeekDataTable
    
    Private tablePlan As PlanDataTable
    
    Private tableSessionType As SessionTypeDataTable
    
    Private relationPlanPlanWeek As System.Data.DataRelation
    
    Private relationSessionTypePlanWeek As System.Data.DataRelation
    
    Private _schemaSerializationMode As System.Data.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Sub New()
        MyBase.New
        Me.BeginInit
        Me.InitClass
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler MyBase.Relations.CollectionChanged, schemaChangedHandler
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
        MyBase.New(info, context, false)
        If (Me.IsBinarySerialized(info, context) = true) Then
            Me.InitVars(false)
            Dim schemaChangedHandler1 As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
            AddHandler Me.Tables.CollectionChanged, schemaChangedHandler1
            AddHandler Me.Relations.CollectionChanged, schemaChangedHandler1
            Return
        End If
        Dim strSchema As String = CType(info.GetValue("XmlSchema", GetType(String)),String)
        If (Me.DetermineSchemaSerializationMode(info, context) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
            If (Not (ds.Tables("PlanWeek")) Is Nothing) Then
                MyBase.Tables.Add(New PlanWeekDataTable(ds.Tables("PlanWeek")))
            End If
            If (Not (ds.Tables("Plan")) Is Nothing) Then
                MyBase.Tables.Add(New PlanDataTable(ds.Tables("Plan")))
            End If
            If (Not (ds.Tables("SessionType")) Is Nothing) Then
                MyBase.Tables.Add(New SessionTypeDataTable(ds.Tables("SessionType")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXmlSchema(New System.Xml.XmlTextReader(New System.IO.StringReader(strSchema)))
        End If
        Me.GetSerializationData(info, context)
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf Me.SchemaChanged
        AddHandler MyBase.Tables.CollectionChanged, schemaChangedHandler
        AddHandler Me.Relations.CollectionChanged, schemaChangedHandler
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property PlanWeek() As PlanWeekDataTable
        Get
            Return Me.tablePlanWeek
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property Plan() As PlanDataTable
        Get
            Return Me.tablePlan
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.Browsable(false),  _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)>  _
    Public ReadOnly Property SessionType() As SessionTypeDataTable
        Get
            Return Me.tableSessionType
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.BrowsableAttribute(true),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Visible)>  _
    Public Overrides Property SchemaSerializationMode() As System.Data.SchemaSerializationMode
        Get
            Return Me._schemaSerializationMode
        End Get
        Set
            Me._schemaSerializationMode = value
        End Set
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Tables() As System.Data.DataTableCollection
        Get
            Return MyBase.Tables
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     System.ComponentModel.DesignerSerializationVisibilityAttribute(System.ComponentModel.DesignerSerializationVisibility.Hidden)>  _
    Public Shadows ReadOnly Property Relations() As System.Data.DataRelationCollection
        Get
            Return MyBase.Relations
        End Get
    End Property
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub InitializeDerivedDataSet()
        Me.BeginInit
        Me.InitClass
        Me.EndInit
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Overrides Function Clone() As System.Data.DataSet
        Dim cln As dsPlanWeek = CType(MyBase.Clone,dsPlanWeek)
        cln.InitVars
        cln.SchemaSerializationMode = Me.SchemaSerializationMode
        Return cln
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeTables() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        If (Me.DetermineSchemaSerializationMode(reader) = System.Data.SchemaSerializationMode.IncludeSchema) Then
            Me.Reset
            Dim ds As System.Data.DataSet = New System.Data.DataSet
            ds.ReadXml(reader)
            If (Not (ds.Tables("PlanWeek")) Is Nothing) Then
                MyBase.Tables.Add(New PlanWeekDataTable(ds.Tables("PlanWeek")))
            End If
            If (Not (ds.Tables("Plan")) Is Nothing) Then
                MyBase.Tables.Add(New PlanDataTable(ds.Tables("Plan")))
            End If
            If (Not (ds.Tables("SessionType")) Is Nothing) Then
                MyBase.Tables.Add(New SessionTypeDataTable(ds.Tables("SessionType")))
            End If
            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            Me.Merge(ds, false, System.Data.MissingSchemaAction.Add)
            Me.InitVars
        Else
            Me.ReadXml(reader)
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As System.IO.MemoryStream = New System.IO.MemoryStream
        Me.WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars()
        Me.InitVars(true)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Friend Overloads Sub InitVars(ByVal initTable As Boolean)
        Me.tablePlanWeek = CType(MyBase.Tables("PlanWeek"),PlanWeekDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePlanWeek) Is Nothing) Then
                Me.tablePlanWeek.InitVars
            End If
        End If
        Me.tablePlan = CType(MyBase.Tables("Plan"),PlanDataTable)
        If (initTable = true) Then
            If (Not (Me.tablePlan) Is Nothing) Then
                Me.tablePlan.InitVars
            End If
        End If
        Me.tableSessionType = CType(MyBase.Tables("SessionType"),SessionTypeDataTable)
        If (initTable = true) Then
            If (Not (Me.tableSessionType) Is Nothing) Then
                Me.tableSessionType.InitVars
            End If
        End If
        Me.relationPlanPlanWeek = Me.Relations("PlanPlanWeek")
        Me.relationSessionTypePlanWeek = Me.Relations("SessionTypePlanWeek")
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub InitClass()
        Me.DataSetName = "dsPlanWeek"
        Me.Prefix = ""
        Me.Namespace = "http://tempuri.org/dsPlanWeek.xsd"
        Me.EnforceConstraints = true
        Me.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        Me.tablePlanWeek = New PlanWeekDataTable
        MyBase.Tables.Add(Me.tablePlanWeek)
        Me.tablePlan = New PlanDataTable
        MyBase.Tables.Add(Me.tablePlan)
        Me.tableSessionType = New SessionTypeDataTable
        MyBase.Tables.Add(Me.tableSessionType)
        Dim fkc As System.Data.ForeignKeyConstraint
        fkc = New System.Data.ForeignKeyConstraint("PlanPlanWeek", New System.Data.DataColumn() {Me.tablePlan.PlanIdColumn}, New System.Data.DataColumn() {Me.tablePlanWeek.PlanIdColumn})
        Me.tablePlanWeek.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        fkc = New System.Data.ForeignKeyConstraint("SessionTypePlanWeek", New System.Data.DataColumn() {Me.tableSessionType.SessionTypeColumn}, New System.Data.DataColumn() {Me.tablePlanWeek.SessionTypeColumn})
        Me.tablePlanWeek.Constraints.Add(fkc)
        fkc.AcceptRejectRule = System.Data.AcceptRejectRule.None
        fkc.DeleteRule = System.Data.Rule.Cascade
        fkc.UpdateRule = System.Data.Rule.Cascade
        Me.relationPlanPlanWeek = New System.Data.DataRelation("PlanPlanWeek", New System.Data.DataColumn() {Me.tablePlan.PlanIdColumn}, New System.Data.DataColumn() {Me.tablePlanWeek.PlanIdColumn}, false)
        Me.Relations.Add(Me.relationPlanPlanWeek)
        Me.relationSessionTypePlanWeek = New System.Data.DataRelation("SessionTypePlanWeek", New System.Data.DataColumn() {Me.tableSessionType.SessionTypeColumn}, New System.Data.DataColumn() {Me.tablePlanWeek.SessionTypeColumn}, false)
        Me.Relations.Add(Me.relationSessionTypePlanWeek)
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePlanWeek() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializePlan() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Function ShouldSerializeSessionType() As Boolean
        Return false
    End Function
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        If (e.Action = System.ComponentModel.CollectionChangeAction.Remove) Then
            Me.InitVars
        End If
    End Sub
    
    <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
    Public Shared Function GetTypedDataSetSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
        Dim ds As dsPlanWeek = New dsPlanWeek
        Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
        Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
        Dim any As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
        any.Namespace = ds.Namespace
        sequence.Items.Add(any)
        type.Particle = sequence
        Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
        If xs.Contains(dsSchema.TargetNamespace) Then
            Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
            Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
            Try 
                Dim schema As System.Xml.Schema.XmlSchema = Nothing
                dsSchema.Write(s1)
                Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                Do While schemas.MoveNext
                    schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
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
    
    Public Delegate Sub PlanWeekRowChangeEventHandler(ByVal sender As Object, ByVal e As PlanWeekRowChangeEvent)
    
    Public Delegate Sub PlanRowChangeEventHandler(ByVal sender As Object, ByVal e As PlanRowChangeEvent)
    
    Public Delegate Sub SessionTypeRowChangeEventHandler(ByVal sender As Object, ByVal e As SessionTypeRowChangeEvent)
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class PlanWeekDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnPlanId As System.Data.DataColumn
        
        Private columnWeek As System.Data.DataColumn
        
        Private columnType As System.Data.DataColumn
        
        Private columnBegin As System.Data.DataColumn
        
        Private columnDay1 As System.Data.DataColumn
        
        Private columnDay2 As System.Data.DataColumn
        
        Private columnDay3 As System.Data.DataColumn
        
        Private columnDay4 As System.Data.DataColumn
        
        Private columnDay5 As System.Data.DataColumn
        
        Private columnDay6 As System.Data.DataColumn
        
        Private columnDay7 As System.Data.DataColumn
        
        Private columnTotal As System.Data.DataColumn
        
        Private columnTechnique As System.Data.DataColumn
        
        Private columnBase As System.Data.DataColumn
        
        Private columnSpeed As System.Data.DataColumn
        
        Private columnSessionType As System.Data.DataColumn
        
        Private columnDay1Color As System.Data.DataColumn
        
        Private columnDay2Color As System.Data.DataColumn
        
        Private columnDay3Color As System.Data.DataColumn
        
        Private columnDay4Color As System.Data.DataColumn
        
        Private columnDay5Color As System.Data.DataColumn
        
        Private columnDay6Color As System.Data.DataColumn
        
        Private columnDay7Color As System.Data.DataColumn
        
        Private columnDay1Type As System.Data.DataColumn
        
        Private columnDay2Type As System.Data.DataColumn
        
        Private columnDay3Type As System.Data.DataColumn
        
        Private columnDay4Type As System.Data.DataColumn
        
        Private columnDay5Type As System.Data.DataColumn
        
        Private columnDay6Type As System.Data.DataColumn
        
        Private columnDay7Type As System.Data.DataColumn
        
        Private columnDay1Duration As System.Data.DataColumn
        
        Private columnDay2Duration As System.Data.DataColumn
        
        Private columnDay3Duration As System.Data.DataColumn
        
        Private columnDay4Duration As System.Data.DataColumn
        
        Private columnDay5Duration As System.Data.DataColumn
        
        Private columnDay6Duration As System.Data.DataColumn
        
        Private columnDay7Duration As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "PlanWeek"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlanIdColumn() As System.Data.DataColumn
            Get
                Return Me.columnPlanId
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WeekColumn() As System.Data.DataColumn
            Get
                Return Me.columnWeek
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnType
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BeginColumn() As System.Data.DataColumn
            Get
                Return Me.columnBegin
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day1Column() As System.Data.DataColumn
            Get
                Return Me.columnDay1
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day2Column() As System.Data.DataColumn
            Get
                Return Me.columnDay2
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day3Column() As System.Data.DataColumn
            Get
                Return Me.columnDay3
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day4Column() As System.Data.DataColumn
            Get
                Return Me.columnDay4
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day5Column() As System.Data.DataColumn
            Get
                Return Me.columnDay5
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day6Column() As System.Data.DataColumn
            Get
                Return Me.columnDay6
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day7Column() As System.Data.DataColumn
            Get
                Return Me.columnDay7
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotal
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TechniqueColumn() As System.Data.DataColumn
            Get
                Return Me.columnTechnique
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property BaseColumn() As System.Data.DataColumn
            Get
                Return Me.columnBase
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SpeedColumn() As System.Data.DataColumn
            Get
                Return Me.columnSpeed
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SessionTypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnSessionType
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day1ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay1Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day2ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay2Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day3ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay3Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day4ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay4Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day5ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay5Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day6ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay6Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day7ColorColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay7Color
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day1TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay1Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day2TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay2Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day3TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay3Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day4TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay4Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day5TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay5Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day6TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay6Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day7TypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay7Type
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day1DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay1Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day2DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay2Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day3DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay3Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day4DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay4Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day5DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay5Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day6DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay6Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Day7DurationColumn() As System.Data.DataColumn
            Get
                Return Me.columnDay7Duration
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PlanWeekRow
            Get
                Return CType(Me.Rows(index),PlanWeekRow)
            End Get
        End Property
        
        Public Event PlanWeekRowChanging As PlanWeekRowChangeEventHandler
        
        Public Event PlanWeekRowChanged As PlanWeekRowChangeEventHandler
        
        Public Event PlanWeekRowDeleting As PlanWeekRowChangeEventHandler
        
        Public Event PlanWeekRowDeleted As PlanWeekRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddPlanWeekRow(ByVal row As PlanWeekRow)
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddPlanWeekRow(ByVal parentPlanRowByPlanPlanWeek As PlanRow, ByVal Week As UInteger, ByVal Type As UInteger, ByVal Begin As Date, ByVal Day1 As String, ByVal Day2 As String, ByVal Day3 As String, ByVal Day4 As String, ByVal Day5 As String, ByVal Day6 As String, ByVal Day7 As String, ByVal Total As ULong, ByVal Technique As ULong, ByVal Base As ULong, ByVal Speed As ULong, ByVal parentSessionTypeRowBySessionTypePlanWeek As SessionTypeRow, ByVal Day1Color As Long, ByVal Day2Color As Long, ByVal Day3Color As Long, ByVal Day4Color As Long, ByVal Day5Color As Long, ByVal Day6Color As Long, ByVal Day7Color As Long, ByVal Day1Type As String, ByVal Day2Type As String, ByVal Day3Type As String, ByVal Day4Type As String, ByVal Day5Type As String, ByVal Day6Type As String, ByVal Day7Type As String, ByVal Day1Duration As String, ByVal Day2Duration As String, ByVal Day3Duration As String, ByVal Day4Duration As String, ByVal Day5Duration As String, ByVal Day6Duration As String, ByVal Day7Duration As String) As PlanWeekRow
            Dim rowPlanWeekRow As PlanWeekRow = CType(Me.NewRow,PlanWeekRow)
            Dim columnValuesArray() As Object = New Object() {Nothing, Week, Type, Begin, Day1, Day2, Day3, Day4, Day5, Day6, Day7, Total, Technique, Base, Speed, Nothing, Day1Color, Day2Color, Day3Color, Day4Color, Day5Color, Day6Color, Day7Color, Day1Type, Day2Type, Day3Type, Day4Type, Day5Type, Day6Type, Day7Type, Day1Duration, Day2Duration, Day3Duration, Day4Duration, Day5Duration, Day6Duration, Day7Duration}
            If (Not (parentPlanRowByPlanPlanWeek) Is Nothing) Then
                columnValuesArray(0) = parentPlanRowByPlanPlanWeek(0)
            End If
            If (Not (parentSessionTypeRowBySessionTypePlanWeek) Is Nothing) Then
                columnValuesArray(15) = parentSessionTypeRowBySessionTypePlanWeek(0)
            End If
            rowPlanWeekRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPlanWeekRow)
            Return rowPlanWeekRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PlanWeekDataTable = CType(MyBase.Clone,PlanWeekDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PlanWeekDataTable
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPlanId = MyBase.Columns("PlanId")
            Me.columnWeek = MyBase.Columns("Week")
            Me.columnType = MyBase.Columns("Type")
            Me.columnBegin = MyBase.Columns("Begin")
            Me.columnDay1 = MyBase.Columns("Day1")
            Me.columnDay2 = MyBase.Columns("Day2")
            Me.columnDay3 = MyBase.Columns("Day3")
            Me.columnDay4 = MyBase.Columns("Day4")
            Me.columnDay5 = MyBase.Columns("Day5")
            Me.columnDay6 = MyBase.Columns("Day6")
            Me.columnDay7 = MyBase.Columns("Day7")
            Me.columnTotal = MyBase.Columns("Total")
            Me.columnTechnique = MyBase.Columns("Technique")
            Me.columnBase = MyBase.Columns("Base")
            Me.columnSpeed = MyBase.Columns("Speed")
            Me.columnSessionType = MyBase.Columns("SessionType")
            Me.columnDay1Color = MyBase.Columns("Day1Color")
            Me.columnDay2Color = MyBase.Columns("Day2Color")
            Me.columnDay3Color = MyBase.Columns("Day3Color")
            Me.columnDay4Color = MyBase.Columns("Day4Color")
            Me.columnDay5Color = MyBase.Columns("Day5Color")
            Me.columnDay6Color = MyBase.Columns("Day6Color")
            Me.columnDay7Color = MyBase.Columns("Day7Color")
            Me.columnDay1Type = MyBase.Columns("Day1Type")
            Me.columnDay2Type = MyBase.Columns("Day2Type")
            Me.columnDay3Type = MyBase.Columns("Day3Type")
            Me.columnDay4Type = MyBase.Columns("Day4Type")
            Me.columnDay5Type = MyBase.Columns("Day5Type")
            Me.columnDay6Type = MyBase.Columns("Day6Type")
            Me.columnDay7Type = MyBase.Columns("Day7Type")
            Me.columnDay1Duration = MyBase.Columns("Day1Duration")
            Me.columnDay2Duration = MyBase.Columns("Day2Duration")
            Me.columnDay3Duration = MyBase.Columns("Day3Duration")
            Me.columnDay4Duration = MyBase.Columns("Day4Duration")
            Me.columnDay5Duration = MyBase.Columns("Day5Duration")
            Me.columnDay6Duration = MyBase.Columns("Day6Duration")
            Me.columnDay7Duration = MyBase.Columns("Day7Duration")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPlanId = New System.Data.DataColumn("PlanId", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlanId)
            Me.columnWeek = New System.Data.DataColumn("Week", GetType(UInteger), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWeek)
            Me.columnType = New System.Data.DataColumn("Type", GetType(UInteger), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnType)
            Me.columnBegin = New System.Data.DataColumn("Begin", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBegin)
            Me.columnDay1 = New System.Data.DataColumn("Day1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay1)
            Me.columnDay2 = New System.Data.DataColumn("Day2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay2)
            Me.columnDay3 = New System.Data.DataColumn("Day3", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay3)
            Me.columnDay4 = New System.Data.DataColumn("Day4", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay4)
            Me.columnDay5 = New System.Data.DataColumn("Day5", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay5)
            Me.columnDay6 = New System.Data.DataColumn("Day6", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay6)
            Me.columnDay7 = New System.Data.DataColumn("Day7", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay7)
            Me.columnTotal = New System.Data.DataColumn("Total", GetType(ULong), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotal)
            Me.columnTechnique = New System.Data.DataColumn("Technique", GetType(ULong), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTechnique)
            Me.columnBase = New System.Data.DataColumn("Base", GetType(ULong), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnBase)
            Me.columnSpeed = New System.Data.DataColumn("Speed", GetType(ULong), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSpeed)
            Me.columnSessionType = New System.Data.DataColumn("SessionType", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSessionType)
            Me.columnDay1Color = New System.Data.DataColumn("Day1Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay1Color)
            Me.columnDay2Color = New System.Data.DataColumn("Day2Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay2Color)
            Me.columnDay3Color = New System.Data.DataColumn("Day3Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay3Color)
            Me.columnDay4Color = New System.Data.DataColumn("Day4Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay4Color)
            Me.columnDay5Color = New System.Data.DataColumn("Day5Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay5Color)
            Me.columnDay6Color = New System.Data.DataColumn("Day6Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay6Color)
            Me.columnDay7Color = New System.Data.DataColumn("Day7Color", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay7Color)
            Me.columnDay1Type = New System.Data.DataColumn("Day1Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay1Type)
            Me.columnDay2Type = New System.Data.DataColumn("Day2Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay2Type)
            Me.columnDay3Type = New System.Data.DataColumn("Day3Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay3Type)
            Me.columnDay4Type = New System.Data.DataColumn("Day4Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay4Type)
            Me.columnDay5Type = New System.Data.DataColumn("Day5Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay5Type)
            Me.columnDay6Type = New System.Data.DataColumn("Day6Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay6Type)
            Me.columnDay7Type = New System.Data.DataColumn("Day7Type", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay7Type)
            Me.columnDay1Duration = New System.Data.DataColumn("Day1Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay1Duration)
            Me.columnDay2Duration = New System.Data.DataColumn("Day2Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay2Duration)
            Me.columnDay3Duration = New System.Data.DataColumn("Day3Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay3Duration)
            Me.columnDay4Duration = New System.Data.DataColumn("Day4Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay4Duration)
            Me.columnDay5Duration = New System.Data.DataColumn("Day5Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay5Duration)
            Me.columnDay6Duration = New System.Data.DataColumn("Day6Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay6Duration)
            Me.columnDay7Duration = New System.Data.DataColumn("Day7Duration", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDay7Duration)
            Me.columnWeek.AllowDBNull = false
            Me.columnType.AllowDBNull = false
            Me.columnBegin.AllowDBNull = false
            Me.columnDay1.AllowDBNull = false
            Me.columnDay2.AllowDBNull = false
            Me.columnDay3.AllowDBNull = false
            Me.columnDay4.AllowDBNull = false
            Me.columnDay5.AllowDBNull = false
            Me.columnDay6.AllowDBNull = false
            Me.columnDay7.AllowDBNull = false
            Me.columnTotal.AllowDBNull = false
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewPlanWeekRow() As PlanWeekRow
            Return CType(Me.NewRow,PlanWeekRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PlanWeekRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PlanWeekRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PlanWeekRowChangedEvent) Is Nothing) Then
                RaiseEvent PlanWeekRowChanged(Me, New PlanWeekRowChangeEvent(CType(e.Row,PlanWeekRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PlanWeekRowChangingEvent) Is Nothing) Then
                RaiseEvent PlanWeekRowChanging(Me, New PlanWeekRowChangeEvent(CType(e.Row,PlanWeekRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PlanWeekRowDeletedEvent) Is Nothing) Then
                RaiseEvent PlanWeekRowDeleted(Me, New PlanWeekRowChangeEvent(CType(e.Row,PlanWeekRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PlanWeekRowDeletingEvent) Is Nothing) Then
                RaiseEvent PlanWeekRowDeleting(Me, New PlanWeekRowChangeEvent(CType(e.Row,PlanWeekRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovePlanWeekRow(ByVal row As PlanWeekRow)
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsPlanWeek = New dsPlanWeek
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PlanWeekDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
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
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class PlanDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnPlanId As System.Data.DataColumn
        
        Private columnUserName As System.Data.DataColumn
        
        Private columnDescription As System.Data.DataColumn
        
        Private columnStartDate As System.Data.DataColumn
        
        Private columnTotalDays As System.Data.DataColumn
        
        Private columnPeriods As System.Data.DataColumn
        
        Private columnPurposeId As System.Data.DataColumn
        
        Private columnOptionalDays As System.Data.DataColumn
        
        Private columnFocusId As System.Data.DataColumn
        
        Private columnPurpose As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "Plan"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PlanIdColumn() As System.Data.DataColumn
            Get
                Return Me.columnPlanId
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property UserNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnUserName
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property StartDateColumn() As System.Data.DataColumn
            Get
                Return Me.columnStartDate
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property TotalDaysColumn() As System.Data.DataColumn
            Get
                Return Me.columnTotalDays
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PeriodsColumn() As System.Data.DataColumn
            Get
                Return Me.columnPeriods
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PurposeIdColumn() As System.Data.DataColumn
            Get
                Return Me.columnPurposeId
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property OptionalDaysColumn() As System.Data.DataColumn
            Get
                Return Me.columnOptionalDays
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property FocusIdColumn() As System.Data.DataColumn
            Get
                Return Me.columnFocusId
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property PurposeColumn() As System.Data.DataColumn
            Get
                Return Me.columnPurpose
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As PlanRow
            Get
                Return CType(Me.Rows(index),PlanRow)
            End Get
        End Property
        
        Public Event PlanRowChanging As PlanRowChangeEventHandler
        
        Public Event PlanRowChanged As PlanRowChangeEventHandler
        
        Public Event PlanRowDeleting As PlanRowChangeEventHandler
        
        Public Event PlanRowDeleted As PlanRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddPlanRow(ByVal row As PlanRow)
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddPlanRow(ByVal PlanId As Byte, ByVal UserName As String, ByVal Description As String, ByVal StartDate As Date, ByVal TotalDays As Byte, ByVal Periods As String, ByVal PurposeId As Byte, ByVal OptionalDays As String, ByVal FocusId As Long, ByVal Purpose As String) As PlanRow
            Dim rowPlanRow As PlanRow = CType(Me.NewRow,PlanRow)
            Dim columnValuesArray() As Object = New Object() {PlanId, UserName, Description, StartDate, TotalDays, Periods, PurposeId, OptionalDays, FocusId, Purpose}
            rowPlanRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowPlanRow)
            Return rowPlanRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As PlanDataTable = CType(MyBase.Clone,PlanDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New PlanDataTable
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnPlanId = MyBase.Columns("PlanId")
            Me.columnUserName = MyBase.Columns("UserName")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnStartDate = MyBase.Columns("StartDate")
            Me.columnTotalDays = MyBase.Columns("TotalDays")
            Me.columnPeriods = MyBase.Columns("Periods")
            Me.columnPurposeId = MyBase.Columns("PurposeId")
            Me.columnOptionalDays = MyBase.Columns("OptionalDays")
            Me.columnFocusId = MyBase.Columns("FocusId")
            Me.columnPurpose = MyBase.Columns("Purpose")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnPlanId = New System.Data.DataColumn("PlanId", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPlanId)
            Me.columnUserName = New System.Data.DataColumn("UserName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnUserName)
            Me.columnDescription = New System.Data.DataColumn("Description", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnStartDate = New System.Data.DataColumn("StartDate", GetType(Date), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnStartDate)
            Me.columnTotalDays = New System.Data.DataColumn("TotalDays", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnTotalDays)
            Me.columnPeriods = New System.Data.DataColumn("Periods", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPeriods)
            Me.columnPurposeId = New System.Data.DataColumn("PurposeId", GetType(Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPurposeId)
            Me.columnOptionalDays = New System.Data.DataColumn("OptionalDays", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnOptionalDays)
            Me.columnFocusId = New System.Data.DataColumn("FocusId", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnFocusId)
            Me.columnPurpose = New System.Data.DataColumn("Purpose", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnPurpose)
            Me.Constraints.Add(New System.Data.UniqueConstraint("PlanKey", New System.Data.DataColumn() {Me.columnPlanId}, false))
            Me.columnPlanId.AllowDBNull = false
            Me.columnPlanId.Unique = true
            Me.columnDescription.AllowDBNull = false
            Me.columnTotalDays.AllowDBNull = false
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewPlanRow() As PlanRow
            Return CType(Me.NewRow,PlanRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New PlanRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(PlanRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.PlanRowChangedEvent) Is Nothing) Then
                RaiseEvent PlanRowChanged(Me, New PlanRowChangeEvent(CType(e.Row,PlanRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.PlanRowChangingEvent) Is Nothing) Then
                RaiseEvent PlanRowChanging(Me, New PlanRowChangeEvent(CType(e.Row,PlanRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.PlanRowDeletedEvent) Is Nothing) Then
                RaiseEvent PlanRowDeleted(Me, New PlanRowChangeEvent(CType(e.Row,PlanRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.PlanRowDeletingEvent) Is Nothing) Then
                RaiseEvent PlanRowDeleting(Me, New PlanRowChangeEvent(CType(e.Row,PlanRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemovePlanRow(ByVal row As PlanRow)
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsPlanWeek = New dsPlanWeek
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "PlanDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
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
    End Class
    
    '''<summary>
    '''Represents the strongly named DataTable class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     System.Serializable(),  _
     System.Xml.Serialization.XmlSchemaProviderAttribute("GetTypedTableSchema")>  _
    Public Class SessionTypeDataTable
        Inherits System.Data.DataTable
        Implements System.Collections.IEnumerable
        
        Private columnSessionType As System.Data.DataColumn
        
        Private columnShortName As System.Data.DataColumn
        
        Private columnDescription As System.Data.DataColumn
        
        Private columnHRBand As System.Data.DataColumn
        
        Private columnSRBand As System.Data.DataColumn
        
        Private columnWarmUpDown As System.Data.DataColumn
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.TableName = "SessionType"
            Me.BeginInit
            Me.InitClass
            Me.EndInit
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal table As System.Data.DataTable)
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
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Sub New(ByVal info As System.Runtime.Serialization.SerializationInfo, ByVal context As System.Runtime.Serialization.StreamingContext)
            MyBase.New(info, context)
            Me.InitVars
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SessionTypeColumn() As System.Data.DataColumn
            Get
                Return Me.columnSessionType
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property ShortNameColumn() As System.Data.DataColumn
            Get
                Return Me.columnShortName
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property DescriptionColumn() As System.Data.DataColumn
            Get
                Return Me.columnDescription
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property HRBandColumn() As System.Data.DataColumn
            Get
                Return Me.columnHRBand
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property SRBandColumn() As System.Data.DataColumn
            Get
                Return Me.columnSRBand
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property WarmUpDownColumn() As System.Data.DataColumn
            Get
                Return Me.columnWarmUpDown
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         System.ComponentModel.Browsable(false)>  _
        Public ReadOnly Property Count() As Integer
            Get
                Return Me.Rows.Count
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Default ReadOnly Property Item(ByVal index As Integer) As SessionTypeRow
            Get
                Return CType(Me.Rows(index),SessionTypeRow)
            End Get
        End Property
        
        Public Event SessionTypeRowChanging As SessionTypeRowChangeEventHandler
        
        Public Event SessionTypeRowChanged As SessionTypeRowChangeEventHandler
        
        Public Event SessionTypeRowDeleting As SessionTypeRowChangeEventHandler
        
        Public Event SessionTypeRowDeleted As SessionTypeRowChangeEventHandler
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Sub AddSessionTypeRow(ByVal row As SessionTypeRow)
            Me.Rows.Add(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Function AddSessionTypeRow(ByVal SessionType As String, ByVal ShortName As String, ByVal Description As String, ByVal HRBand As String, ByVal SRBand As String, ByVal WarmUpDown As String) As SessionTypeRow
            Dim rowSessionTypeRow As SessionTypeRow = CType(Me.NewRow,SessionTypeRow)
            Dim columnValuesArray() As Object = New Object() {SessionType, ShortName, Description, HRBand, SRBand, WarmUpDown}
            rowSessionTypeRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowSessionTypeRow)
            Return rowSessionTypeRow
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overridable Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overrides Function Clone() As System.Data.DataTable
            Dim cln As SessionTypeDataTable = CType(MyBase.Clone,SessionTypeDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function CreateInstance() As System.Data.DataTable
            Return New SessionTypeDataTable
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub InitVars()
            Me.columnSessionType = MyBase.Columns("SessionType")
            Me.columnShortName = MyBase.Columns("ShortName")
            Me.columnDescription = MyBase.Columns("Description")
            Me.columnHRBand = MyBase.Columns("HRBand")
            Me.columnSRBand = MyBase.Columns("SRBand")
            Me.columnWarmUpDown = MyBase.Columns("WarmUpDown")
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitClass()
            Me.columnSessionType = New System.Data.DataColumn("SessionType", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSessionType)
            Me.columnShortName = New System.Data.DataColumn("ShortName", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnShortName)
            Me.columnDescription = New System.Data.DataColumn("Description", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnDescription)
            Me.columnHRBand = New System.Data.DataColumn("HRBand", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnHRBand)
            Me.columnSRBand = New System.Data.DataColumn("SRBand", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnSRBand)
            Me.columnWarmUpDown = New System.Data.DataColumn("WarmUpDown", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnWarmUpDown)
            Me.Constraints.Add(New System.Data.UniqueConstraint("SessionTypeKey", New System.Data.DataColumn() {Me.columnSessionType}, false))
            Me.columnSessionType.AllowDBNull = false
            Me.columnSessionType.Unique = true
            Me.columnShortName.AllowDBNull = false
            Me.columnDescription.AllowDBNull = false
            Me.columnHRBand.AllowDBNull = false
            Me.columnSRBand.AllowDBNull = false
            Me.columnWarmUpDown.AllowDBNull = false
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function NewSessionTypeRow() As SessionTypeRow
            Return CType(Me.NewRow,SessionTypeRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As System.Data.DataRowBuilder) As System.Data.DataRow
            Return New SessionTypeRow(builder)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Function GetRowType() As System.Type
            Return GetType(SessionTypeRow)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanged(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanged(e)
            If (Not (Me.SessionTypeRowChangedEvent) Is Nothing) Then
                RaiseEvent SessionTypeRowChanged(Me, New SessionTypeRowChangeEvent(CType(e.Row,SessionTypeRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowChanging(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            If (Not (Me.SessionTypeRowChangingEvent) Is Nothing) Then
                RaiseEvent SessionTypeRowChanging(Me, New SessionTypeRowChangeEvent(CType(e.Row,SessionTypeRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleted(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            If (Not (Me.SessionTypeRowDeletedEvent) Is Nothing) Then
                RaiseEvent SessionTypeRowDeleted(Me, New SessionTypeRowChangeEvent(CType(e.Row,SessionTypeRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected Overrides Sub OnRowDeleting(ByVal e As System.Data.DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            If (Not (Me.SessionTypeRowDeletingEvent) Is Nothing) Then
                RaiseEvent SessionTypeRowDeleting(Me, New SessionTypeRowChangeEvent(CType(e.Row,SessionTypeRow), e.Action))
            End If
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub RemoveSessionTypeRow(ByVal row As SessionTypeRow)
            Me.Rows.Remove(row)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As System.Xml.Schema.XmlSchemaSet) As System.Xml.Schema.XmlSchemaComplexType
            Dim type As System.Xml.Schema.XmlSchemaComplexType = New System.Xml.Schema.XmlSchemaComplexType
            Dim sequence As System.Xml.Schema.XmlSchemaSequence = New System.Xml.Schema.XmlSchemaSequence
            Dim ds As dsPlanWeek = New dsPlanWeek
            Dim any1 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As System.Xml.Schema.XmlSchemaAny = New System.Xml.Schema.XmlSchemaAny
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As System.Xml.Schema.XmlSchemaAttribute = New System.Xml.Schema.XmlSchemaAttribute
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "SessionTypeDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream
                Try 
                    Dim schema As System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,System.Xml.Schema.XmlSchema)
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
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PlanWeekRow
        Inherits System.Data.DataRow
        
        Private tablePlanWeek As PlanWeekDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePlanWeek = CType(Me.Table,PlanWeekDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlanId() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.PlanIdColumn),Byte)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PlanId' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.PlanIdColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Week() As UInteger
            Get
                Return CType(Me(Me.tablePlanWeek.WeekColumn),UInteger)
            End Get
            Set
                Me(Me.tablePlanWeek.WeekColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Type() As UInteger
            Get
                Return CType(Me(Me.tablePlanWeek.TypeColumn),UInteger)
            End Get
            Set
                Me(Me.tablePlanWeek.TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Begin() As Date
            Get
                Return CType(Me(Me.tablePlanWeek.BeginColumn),Date)
            End Get
            Set
                Me(Me.tablePlanWeek.BeginColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day1() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day1Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day1Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day2() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day2Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day2Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day3() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day3Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day3Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day4() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day4Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day4Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day5() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day5Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day5Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day6() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day6Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day6Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day7() As String
            Get
                Return CType(Me(Me.tablePlanWeek.Day7Column),String)
            End Get
            Set
                Me(Me.tablePlanWeek.Day7Column) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Total() As ULong
            Get
                Return CType(Me(Me.tablePlanWeek.TotalColumn),ULong)
            End Get
            Set
                Me(Me.tablePlanWeek.TotalColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Technique() As ULong
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.TechniqueColumn),ULong)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Technique' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.TechniqueColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Base() As ULong
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.BaseColumn),ULong)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Base' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.BaseColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Speed() As ULong
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.SpeedColumn),ULong)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Speed' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.SpeedColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SessionType() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.SessionTypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'SessionType' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.SessionTypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day1Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day1ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day1Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day1ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day2Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day2ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day2Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day2ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day3Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day3ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day3Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day3ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day4Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day4ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day4Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day4ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day5Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day5ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day5Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day5ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day6Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day6ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day6Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day6ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day7Color() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day7ColorColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day7Color' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day7ColorColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day1Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day1TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day1Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day1TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day2Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day2TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day2Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day2TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day3Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day3TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day3Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day3TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day4Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day4TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day4Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day4TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day5Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day5TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day5Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day5TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day6Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day6TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day6Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day6TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day7Type() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day7TypeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day7Type' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day7TypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day1Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day1DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day1Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day1DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day2Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day2DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day2Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day2DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day3Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day3DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day3Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day3DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day4Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day4DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day4Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day4DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day5Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day5DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day5Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day5DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day6Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day6DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day6Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day6DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Day7Duration() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlanWeek.Day7DurationColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Day7Duration' in table 'PlanWeek' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlanWeek.Day7DurationColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlanRow() As PlanRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("PlanPlanWeek")),PlanRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("PlanPlanWeek"))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SessionTypeRow() As SessionTypeRow
            Get
                Return CType(Me.GetParentRow(Me.Table.ParentRelations("SessionTypePlanWeek")),SessionTypeRow)
            End Get
            Set
                Me.SetParentRow(value, Me.Table.ParentRelations("SessionTypePlanWeek"))
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPlanIdNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.PlanIdColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPlanIdNull()
            Me(Me.tablePlanWeek.PlanIdColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsTechniqueNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.TechniqueColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetTechniqueNull()
            Me(Me.tablePlanWeek.TechniqueColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsBaseNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.BaseColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetBaseNull()
            Me(Me.tablePlanWeek.BaseColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpeedNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.SpeedColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpeedNull()
            Me(Me.tablePlanWeek.SpeedColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSessionTypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.SessionTypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSessionTypeNull()
            Me(Me.tablePlanWeek.SessionTypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay1ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day1ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay1ColorNull()
            Me(Me.tablePlanWeek.Day1ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay2ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day2ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay2ColorNull()
            Me(Me.tablePlanWeek.Day2ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay3ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day3ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay3ColorNull()
            Me(Me.tablePlanWeek.Day3ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay4ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day4ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay4ColorNull()
            Me(Me.tablePlanWeek.Day4ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay5ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day5ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay5ColorNull()
            Me(Me.tablePlanWeek.Day5ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay6ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day6ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay6ColorNull()
            Me(Me.tablePlanWeek.Day6ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay7ColorNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day7ColorColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay7ColorNull()
            Me(Me.tablePlanWeek.Day7ColorColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay1TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day1TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay1TypeNull()
            Me(Me.tablePlanWeek.Day1TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay2TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day2TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay2TypeNull()
            Me(Me.tablePlanWeek.Day2TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay3TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day3TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay3TypeNull()
            Me(Me.tablePlanWeek.Day3TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay4TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day4TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay4TypeNull()
            Me(Me.tablePlanWeek.Day4TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay5TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day5TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay5TypeNull()
            Me(Me.tablePlanWeek.Day5TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay6TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day6TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay6TypeNull()
            Me(Me.tablePlanWeek.Day6TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay7TypeNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day7TypeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay7TypeNull()
            Me(Me.tablePlanWeek.Day7TypeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay1DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day1DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay1DurationNull()
            Me(Me.tablePlanWeek.Day1DurationColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay2DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day2DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay2DurationNull()
            Me(Me.tablePlanWeek.Day2DurationColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay3DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day3DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay3DurationNull()
            Me(Me.tablePlanWeek.Day3DurationColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay4DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day4DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay4DurationNull()
            Me(Me.tablePlanWeek.Day4DurationColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay5DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day5DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay5DurationNull()
            Me(Me.tablePlanWeek.Day5DurationColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay6DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day6DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay6DurationNull()
            Me(Me.tablePlanWeek.Day6DurationColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDay7DurationNull() As Boolean
            Return Me.IsNull(Me.tablePlanWeek.Day7DurationColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDay7DurationNull()
            Me(Me.tablePlanWeek.Day7DurationColumn) = System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PlanRow
        Inherits System.Data.DataRow
        
        Private tablePlan As PlanDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tablePlan = CType(Me.Table,PlanDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PlanId() As Byte
            Get
                Return CType(Me(Me.tablePlan.PlanIdColumn),Byte)
            End Get
            Set
                Me(Me.tablePlan.PlanIdColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property UserName() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlan.UserNameColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'UserName' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.UserNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Return CType(Me(Me.tablePlan.DescriptionColumn),String)
            End Get
            Set
                Me(Me.tablePlan.DescriptionColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property StartDate() As Date
            Get
                Try 
                    Return CType(Me(Me.tablePlan.StartDateColumn),Date)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'StartDate' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.StartDateColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property TotalDays() As Byte
            Get
                Return CType(Me(Me.tablePlan.TotalDaysColumn),Byte)
            End Get
            Set
                Me(Me.tablePlan.TotalDaysColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Periods() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlan.PeriodsColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Periods' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.PeriodsColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PurposeId() As Byte
            Get
                Try 
                    Return CType(Me(Me.tablePlan.PurposeIdColumn),Byte)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'PurposeId' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.PurposeIdColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OptionalDays() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlan.OptionalDaysColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'OptionalDays' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.OptionalDaysColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FocusId() As Long
            Get
                Try 
                    Return CType(Me(Me.tablePlan.FocusIdColumn),Long)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'FocusId' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.FocusIdColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Purpose() As String
            Get
                Try 
                    Return CType(Me(Me.tablePlan.PurposeColumn),String)
                Catch e As System.InvalidCastException
                    Throw New System.Data.StrongTypingException("The value for column 'Purpose' in table 'Plan' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tablePlan.PurposeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUserNameNull() As Boolean
            Return Me.IsNull(Me.tablePlan.UserNameColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserNameNull()
            Me(Me.tablePlan.UserNameColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStartDateNull() As Boolean
            Return Me.IsNull(Me.tablePlan.StartDateColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStartDateNull()
            Me(Me.tablePlan.StartDateColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPeriodsNull() As Boolean
            Return Me.IsNull(Me.tablePlan.PeriodsColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPeriodsNull()
            Me(Me.tablePlan.PeriodsColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPurposeIdNull() As Boolean
            Return Me.IsNull(Me.tablePlan.PurposeIdColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPurposeIdNull()
            Me(Me.tablePlan.PurposeIdColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOptionalDaysNull() As Boolean
            Return Me.IsNull(Me.tablePlan.OptionalDaysColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOptionalDaysNull()
            Me(Me.tablePlan.OptionalDaysColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFocusIdNull() As Boolean
            Return Me.IsNull(Me.tablePlan.FocusIdColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFocusIdNull()
            Me(Me.tablePlan.FocusIdColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPurposeNull() As Boolean
            Return Me.IsNull(Me.tablePlan.PurposeColumn)
        End Function
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPurposeNull()
            Me(Me.tablePlan.PurposeColumn) = System.Convert.DBNull
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetPlanWeekRows() As PlanWeekRow()
            If (Me.Table.ChildRelations("PlanPlanWeek") Is Nothing) Then
                Return New PlanWeekRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("PlanPlanWeek")),PlanWeekRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SessionTypeRow
        Inherits System.Data.DataRow
        
        Private tableSessionType As SessionTypeDataTable
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableSessionType = CType(Me.Table,SessionTypeDataTable)
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SessionType() As String
            Get
                Return CType(Me(Me.tableSessionType.SessionTypeColumn),String)
            End Get
            Set
                Me(Me.tableSessionType.SessionTypeColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ShortName() As String
            Get
                Return CType(Me(Me.tableSessionType.ShortNameColumn),String)
            End Get
            Set
                Me(Me.tableSessionType.ShortNameColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Return CType(Me(Me.tableSessionType.DescriptionColumn),String)
            End Get
            Set
                Me(Me.tableSessionType.DescriptionColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property HRBand() As String
            Get
                Return CType(Me(Me.tableSessionType.HRBandColumn),String)
            End Get
            Set
                Me(Me.tableSessionType.HRBandColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SRBand() As String
            Get
                Return CType(Me(Me.tableSessionType.SRBandColumn),String)
            End Get
            Set
                Me(Me.tableSessionType.SRBandColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WarmUpDown() As String
            Get
                Return CType(Me(Me.tableSessionType.WarmUpDownColumn),String)
            End Get
            Set
                Me(Me.tableSessionType.WarmUpDownColumn) = value
            End Set
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetPlanWeekRows() As PlanWeekRow()
            If (Me.Table.ChildRelations("SessionTypePlanWeek") Is Nothing) Then
                Return New PlanWeekRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations("SessionTypePlanWeek")),PlanWeekRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PlanWeekRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As PlanWeekRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PlanWeekRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PlanWeekRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class PlanRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As PlanRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As PlanRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As PlanRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
    
    '''<summary>
    '''Row event argument class
    '''</summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class SessionTypeRowChangeEvent
        Inherits System.EventArgs
        
        Private eventRow As SessionTypeRow
        
        Private eventAction As System.Data.DataRowAction
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New(ByVal row As SessionTypeRow, ByVal action As System.Data.DataRowAction)
            MyBase.New
            Me.eventRow = row
            Me.eventAction = action
        End Sub
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Row() As SessionTypeRow
            Get
                Return Me.eventRow
            End Get
        End Property
        
        <System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public ReadOnly Property Action() As System.Data.DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
