' Declares two integer type codes and a long list of public, instance-level text fields whose
' names pair an action with a kind of record. No method here reads or assigns any of them, so
' every field holds Nothing until it is assigned. Because Option Strict is Off, the two
' Object-typed fields can be used wherever a String is expected, converting at run time.
Option Strict Off
Option Explicit On

Imports RowProEngine
Partial Friend Class clsDatabase
	
	''' <summary>
	''' These are plain Integer constants rather than an Enum, so any Integer can be compared
	''' against them and nothing limits a value to 0 or 1.
	''' </summary>
	Public Const DBString As Integer = 0
	Public Const DBInteger As Integer = 1
	
	''' <summary>
	''' Each field is public, mutable and has no initializer, so it reads as Nothing until set, and
	''' any code holding a clsDatabase instance can overwrite it.
	''' </summary>
	Public sqlGetBoatTypes As String
	Public sqlGetSessionTypes As String
	Public sqlGetRowTypes As String
	Public sqlGetDurations As String
	Public sqlGetDuration As String
	Public sqlGetPaceBoats As String
	Public sqlGetPaceBoatsByDuration As String
	Public sqlGetUserRowsByDuration As String
	Public sqlGetOthersRowsByDuration As String
	Public sqlGetSessions As String
	Public sqlGetCustomSessionWorkLevels As String
	Public sqlGetWorkLevels As String
	Public sqlGetPaceBoat As String
	Public sqlGetCustomSession As String
	Public sqlGetPaceBoatSplits As String
	Public sqlGetCustomSessionIntervals As String
	Public sqlGetCustomIntervals As String
	''' <summary>
	''' Unlike its neighbours this field is typed Object, so it accepts any value, and using it as
	''' text converts at run time, failing then rather than at compile time if the value cannot
	''' become a String.
	''' </summary>
	Public sqlGetSessionWorkLevels As Object
	Public sqlGetTrainingPlanWorkLevels As Object
	Public sqlGetPaceTypes As String
	Public sqlGetPaceBoatVisuals As String
	Public sqlDuplicateBoatCheck As String
	Public sqlDuplicateSessionCheck As String
	Public sqlDeleteBoatVisual As String
	Public sqlDeleteBoatSplits As String
	Public sqlDeleteBoat As String
	Public sqlDeleteSessionIntervals As String
	Public sqlDeleteSessionWorkLevels As String
	Public sqlDeleteSession As String
	Public sqlUserWorkLevelDescriptionDelete As String
	Public sqlUserWorkLevelDescriptionInsert As String
	Public sqlInsertVisual As String
	Public sqlVisualId As String
	Public sqlInsertBoat As String
	Public sqlInsertBoatSplit As String
	Public sqlInsertSession As String
	Public sqlInsertSessionInterval As String
	Public sqlInsertSessionWorkLevel As String
	Public sqlDeleteUser As String
	Public sqlDeleteUserRows As String
	Public sqlLoginDuplicateCheck As String
	Public sqlRowProLoginDuplicateCheck As String
	Public sqlLoginCheck As String
	Public sqlGetUserDetails As String
	Public sqlGetAnalysisRows As String
	Public sqlGetRowingLogSplits As String
	Public sqlGetSetPiece As String
	Public sqlGetSetPieceRFM As String
	Public sqlGetCustom As String
	Public sqlGetCustomRestCount As String
	Public sqlGetTest As String
	Public sqlGetUserTests As String
	Public sqlGetCurrentPlanSessions As String
	Public sqlGetAllCurrentPlanSessions As String
	Public sqlGetAllCurrentPlanSessionsPM3 As String
	Public sqlGetCurrentValidPlan As String
	Public sqlCreateUser As String
	Public sqlChangeUserOrigin As String
	Public sqlGetSRBand As String
	Public sqlCreateRow As String
	Public sqlUpdateUserInRow As String
	Public sqlCreateSmartCardRow As String
	Public sqlCreateManualRow As String
	Public sqlUpdateRowStats As String
	Public sqlUpdateRow As String
	Public sqlCreateUserRow As String
	Public sqlCreateRowTestResult As String
	Public sqlCreateSplit As String
	Public sqlCreateSplitTarget As String
	Public sqlCreateStroke As String
	Public sqlUpdateAverageHR As String
	Public sqlGetStrokes As String
	Public sqlGetCustomTargets As String
	Public sqlGetHRCues As String
End Class
