' Holds one pace boat in a DataSet. Each constructor sets the boat id and calls GetDateset, which
' assigns gvobjBoatDS from four db.GetDataSet calls and then derives the split count. The
' properties read and write columns of row 0 of the "Boat" table. The per-split functions read the
' "BoatSplit" table by 1-based split number. Setters change only the rows held in gvobjBoatDS, and
' SplitCount is not recomputed when Duration changes.
Imports RowPro.Database

Public Class PaceBoat

#Region "Declarations"

    ''' <summary>
    ''' Zero means no id was given; GetDateset then queries with 1 instead.
    ''' </summary>
    Private gvintBoatId As Integer = 0
    Private gvintSplitCount As Integer = 0
    Private gvobjBoatDS As New DataSet

#End Region

#Region "Event Handlers"

    Public Sub New(ByVal boatId As Integer)
        gvintBoatId = boatId
        GetDateset()
    End Sub

    Public Sub New()
        gvintBoatId = 0
        GetDateset()
    End Sub

#End Region

#Region "Local routines"

    Private Sub GetDateset()

        Dim Params As clsDatabase.typParameters() = Nothing

        ' A zero id is sent as 1, so the parameterless constructor reads boat 1. The same
        ' parameter array serves both the boat query and its splits query.
        Params = db.AddParameterToArray(Params, "BoatId", IIf(gvintBoatId = 0, 1, gvintBoatId), RowPro.OleDb.OleDbType.Integer)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetPaceBoat, Params)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetPaceBoatSplits, Params)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetDurations)
        gvobjBoatDS = db.GetDataSet(gvobjBoatDS, db.sqlGetBoatTypes)
        ' Integer division of the total by the per-split length in the Boat row. For example,
        ' Duration 1000 and Split 300 give 3 splits, and the leftover 100 is handed to the last
        ' split by SplitDuration.
        gvintSplitCount = Me.Duration \ gvobjBoatDS.Tables("Boat").Rows(0)("Split")

    End Sub

#End Region

#Region "Properties"
    Public ReadOnly Property SplitCount() As Integer
        Get
            Return gvintSplitCount
        End Get
    End Property

    Public Enum BoatType
        Basic
        Intermediate
        Advanced
    End Enum

    Public Enum UnitType
        Distance = 1
        Time = 2
    End Enum

    Public Property Type() As BoatType
        Get
            Return gvobjBoatDS.Tables("Boat").Rows(0)("Type")
        End Get
        Set(ByVal Value As BoatType)
            gvobjBoatDS.Tables("Boat").Rows(0)("Type") = Value
        End Set
    End Property

    Public Property Name() As String
        Get
            Return gvobjBoatDS.Tables("Boat").Rows(0)("Name")
        End Get
        Set(ByVal Value As String)
            gvobjBoatDS.Tables("Boat").Rows(0)("Name") = Value
        End Set
    End Property

    Public Property Duration() As Integer
        Get
            Return gvobjBoatDS.Tables("Boat").Rows(0)("Duration")
        End Get
        Set(ByVal Value As Integer)
            gvobjBoatDS.Tables("Boat").Rows(0)("Duration") = Value
        End Set
    End Property

    Public Property VisualId() As Integer
        Get
            Return gvobjBoatDS.Tables("Boat").Rows(0)("VisualId")
        End Get
        Set(ByVal Value As Integer)
            gvobjBoatDS.Tables("Boat").Rows(0)("VisualId") = Value
        End Set
    End Property

    Public Property Unit() As UnitType
        Get
            Return gvobjBoatDS.Tables("Boat").Rows(0)("UnitId")
        End Get
        Set(ByVal Value As UnitType)
            gvobjBoatDS.Tables("Boat").Rows(0)("UnitId") = Value
        End Set
    End Property

    ''' <summary>
    ''' Every split before the last gets the full split length, and the last one takes the rest.
    ''' With Duration 1000, Split 300 and 3 splits, splits 1 and 2 return 300, split 3 returns 1000
    ''' - 300 * 2 = 400, and any higher number returns 0.
    ''' </summary>
    Public Function SplitDuration(ByVal SplitNo As Integer) As Double

        If SplitNo < gvintSplitCount Then
            Return gvobjBoatDS.Tables("Boat").Rows(0)("Split")
        ElseIf SplitNo = gvintSplitCount Then
            Return Me.Duration - (gvobjBoatDS.Tables("Boat").Rows(0)("Split") * (SplitNo - 1))
        Else
            Return 0
        End If

    End Function

    Public Function SplitPace(ByVal SplitNo As Integer) As Double

        ' SplitNo is 1-based, so split 1 reads row 0 of BoatSplit; SplitDutyCycle and SplitSPM use
        ' the same mapping.
        Return gvobjBoatDS.Tables("BoatSplit").Rows(SplitNo - 1)("Pace")

    End Function

    Public Function SplitDutyCycle(ByVal SplitNo As Integer) As Double

        Return gvobjBoatDS.Tables("BoatSplit").Rows(SplitNo - 1)("DutyCycle")

    End Function

    Public Function SplitSPM(ByVal SplitNo As Integer) As Integer

        Return gvobjBoatDS.Tables("BoatSplit").Rows(SplitNo - 1)("SPM")

    End Function

#End Region


End Class
