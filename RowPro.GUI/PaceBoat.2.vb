' Loads one pace boat's settings and its per-split pace, duty cycle and stroke rate into one
' DataSet when constructed, then exposes them through properties that read and write the first row
' of the "Boat" table. The split count is worked out once from Duration and the Split length.
' SplitDuration uses that count so the last split takes any remainder. The split accessors are
' numbered from one.
Option Explicit On 

Public Class PaceBoat

    Private gvintBoatId As Integer = 0

    Private gvintSplitCount As Integer = 0
    Private gvobjBoatDS As New DataSet

    Public Sub New(ByVal boatId As Integer)
        gvintBoatId = boatId
        GetDateset()
    End Sub

    Public Sub New()
        gvintBoatId = 0
        GetDateset()
    End Sub


    Private Sub GetDateset()
        Dim objDB As New clsDatabase
        Dim lvarParameters() As typParameters

        ' A boat id of 0, which the parameterless constructor sets, queries boat 1 instead.
        lvarParameters = objDB.AddParameterToArray(lvarParameters, "BoatId", IIf(gvintBoatId = 0, 1, gvintBoatId), 3)
        gvobjBoatDS = objDB.GetDataSet(gvobjBoatDS, objDB.sqlGetPaceBoat, lvarParameters)
        gvobjBoatDS = objDB.GetDataSet(gvobjBoatDS, objDB.sqlGetPaceBoatSplits, lvarParameters)
        gvobjBoatDS = objDB.GetDataSet(gvobjBoatDS, objDB.sqlGetDurations)
        gvobjBoatDS = objDB.GetDataSet(gvobjBoatDS, objDB.sqlGetBoatTypes)
        ' This must run after the Boat table is filled. Integer division drops the remainder, so
        ' Duration 2000 with Split 600 gives 3. The count is stored here only, so later changes
        ' through the Duration property do not update it.
        gvintSplitCount = CInt(Duration \ gvobjBoatDS.Tables("Boat").Rows(0)("Split"))
    End Sub

    Public ReadOnly Property SplitCount() As Integer
        Get
            Return gvintSplitCount
        End Get
    End Property

    Public Enum UnitType
        Distance = 1
        Time = 2
    End Enum

    Public Enum BoatType
        Basic = 0
        Intermediate = 1
        Advanced = 2
    End Enum

    Public Property Type() As BoatType
        Get
            Return CType(gvobjBoatDS.Tables("Boat").Rows(0)("Type"), BoatType)
        End Get
        Set(ByVal Value As BoatType)
            gvobjBoatDS.Tables("Boat").Rows(0)("Type") = (Value)
        End Set
    End Property
    Public Property Name() As String
        Get
            Return CType(gvobjBoatDS.Tables("Boat").Rows(0)("Name"), String)
        End Get
        Set(ByVal Value As String)
            gvobjBoatDS.Tables("Boat").Rows(0)("Name") = (Value)

        End Set
    End Property

    Public Property Duration() As Integer
        Get
            Return CInt(gvobjBoatDS.Tables("Boat").Rows(0)("Duration"))
        End Get
        Set(ByVal Value As Integer)
            gvobjBoatDS.Tables("Boat").Rows(0)("Duration") = (Value)
        End Set
    End Property

    Public Property VisualId() As Integer
        Get
            Return CInt(gvobjBoatDS.Tables("Boat").Rows(0)("VisualId"))
        End Get
        Set(ByVal Value As Integer)
            gvobjBoatDS.Tables("Boat").Rows(0)("VisualId") = (Value)
        End Set
    End Property

    Public Property Unit() As UnitType
        Get
            Return CType(gvobjBoatDS.Tables("Boat").Rows(0)("UnitId"), UnitType)
        End Get
        Set(ByVal Value As UnitType)
            gvobjBoatDS.Tables("Boat").Rows(0)("UnitId") = (Value)
        End Set
    End Property

    Public Function SplitDuration(ByVal SplitNo As Integer) As Double
        ' Every split before the last lasts exactly the Split length.
        If SplitNo < gvintSplitCount Then
            SplitDuration = CDbl(gvobjBoatDS.Tables("Boat").Rows(0)("Split"))
        ElseIf SplitNo = gvintSplitCount Then
            ' The last split absorbs the remainder. With Duration 2000 and Split 600 the count is
            ' 3, and split 3 lasts 2000 - 600 * 2 = 800.
            SplitDuration = Duration - (gvobjBoatDS.Tables("Boat").Rows(0)("Split") * (SplitNo - 1))
        Else
            ' Split numbers past the count give 0.
            SplitDuration = 0
        End If
    End Function

    Public Function SplitPace(ByVal SplitNo As Integer) As Double
        ' SplitNo is one-based and maps to row SplitNo - 1 of the BoatSplit table.
        SplitPace = CDbl(gvobjBoatDS.Tables("BoatSplit").Rows(SplitNo - 1)("Pace"))
    End Function

    Public Function SplitDutyCycle(ByVal SplitNo As Integer) As Double
        SplitDutyCycle = CDbl(gvobjBoatDS.Tables("BoatSplit").Rows(SplitNo - 1)("DutyCycle"))
    End Function

    Public Function SplitSPM(ByVal SplitNo As Integer) As Integer
        SplitSPM = CInt(gvobjBoatDS.Tables("BoatSplit").Rows(SplitNo - 1)("SPM"))
    End Function

End Class
