' Reads, counts, clears and rewrites the ErgAssignment rows stored for one floor plan ID, and
' turns each row into a clsErgAssignment object. Reads and counts are capped by the licence's
' NoErgs field when that field is numeric. Saving replaces the whole plan by deleting its rows and
' then inserting one row per list item. Each method opens its own connection or goes through the
' shared db helper, so the methods can be called in any order.
Option Strict On
Option Explicit On 

Imports System.Data
Imports RowPro.OleDb
Imports System.Data.SqlClient

Imports RowPro.Database.clsDatabase

''' <summary>
''' Works against the ErgAssignment table through the shared db helper and OleDb connections; every
''' method takes the plan ID as an argument, and none of them store anything in the instance.
''' </summary>
Public Class clsErgFloorPlan

   Inherits CollectionBase

#Region "Bookshelf storage methods"
   ' These methods are used for saving erg assignments to a storage medium

   Public Function GetAssignments(ByVal ErgFloorPlanID As Integer) As ArrayList

      Dim drwAssignment As DataRow
      Dim dstAssignments As DataSet
      Dim alsAssignments As New ArrayList

      dstAssignments = New DataSet

      ' We need to know if we are restricting the amount of ergs

      If IsNumeric(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)) Then

         ' When the licence field is numeric it becomes the TOP limit, so a value of 4 returns at
         ' most four of the plan's rows; there is no ORDER BY, so which rows come back is left to
         ' the database.
         db.GetDataSet(dstAssignments, "SELECT TOP " & LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2) & " * " & _
             "FROM ErgAssignment " & _
             "WHERE ErgFloorPlanID = " & ErgFloorPlanID)

      Else

         ' Clear all ergs - do not set up the array list with any items

         db.GetDataSet(dstAssignments, "SELECT " & _
               "* FROM ErgAssignment " & _
               "WHERE ErgFloorPlanID = 0")

      End If

      For Each drwAssignment In dstAssignments.Tables(0).Rows

         ' Each row becomes a clsErgAssignment whose label is the erg number as text (ErgNo 3
         ' gives label "3") and whose parent is empty; CInt and CStr throw if a column holds
         ' DBNull.
         alsAssignments.Add(New clsErgAssignment _
            (CInt(drwAssignment("ErgNo")), _
             CStr(drwAssignment("ErgNo")), _
             CStr(drwAssignment("PMType")), _
             CStr(drwAssignment("SerialNo")), ""))

      Next drwAssignment

      Return alsAssignments

   End Function

   ''' <summary>
   ''' Uses the same row mapping as GetAssignments but has no licence cap, so every row stored for
   ''' the plan is returned.
   ''' </summary>
   Public Function GetAllAssignments(ByVal ErgFloorPlanID As Integer) As ArrayList

      Dim drwAssignment As DataRow
      Dim dstAssignments As DataSet
      Dim alsAssignments As New ArrayList

      dstAssignments = New DataSet

      db.GetDataSet(dstAssignments, "SELECT " & _
                    "* FROM ErgAssignment " & _
                    "WHERE ErgFloorPlanID = " & ErgFloorPlanID)

      For Each drwAssignment In dstAssignments.Tables(0).Rows

         alsAssignments.Add(New clsErgAssignment _
            (CInt(drwAssignment("ErgNo")), _
             CStr(drwAssignment("ErgNo")), _
             CStr(drwAssignment("PMType")), _
             CStr(drwAssignment("SerialNo")), ""))

      Next drwAssignment

      Return alsAssignments

   End Function

   Public Function Count(ByVal ErgFloorPlanID As Integer) As Integer

      ' Returns the number of ergs assigned to a plan
      Dim Actual As Integer = db.GetInteger("SELECT COUNT(*) " & _
      "FROM ErgAssignment " & _
      "WHERE ErgFloorPlanID = " & ErgFloorPlanID)

      ' Clamps the stored count to the licence limit: 12 stored rows with a limit of 8 gives 8, 5
      ' stored rows gives 5, and a non-numeric licence value gives 0.
      If IsNumeric(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)) Then
         If Actual > CInt(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2)) Then
            Return CInt(LicenseInfo.GetLFString(PPP_Definitions.CharacterField.NoErgs, 2))
         Else
            Return Actual
         End If

      Else
         Return 0
      End If
    
   End Function

   Public Sub Clear(ByVal ErgFloorPlanID As Integer)

      ' Clears a plan

      Dim cnn As New OleDbConnection(db.DBConnectionString)
      Dim cmd As New OleDbCommand("DELETE FROM ErgAssignment " & _
                                  "WHERE ErgFloorPlanID = " & _
                                  ErgFloorPlanID, cnn)
      ' The Finally block closes and disposes the connection even when the delete throws, and the
      ' exception still reaches the caller.
      Try
         cnn.Open()
         cmd.ExecuteNonQuery()
      Finally
         cnn.Close()
         cnn.Dispose()
      End Try

   End Sub

   ''' <summary>
   ''' Replaces a plan's stored assignments with the list given, deleting the old rows first and
   ''' then inserting one row per item in list order.
   ''' </summary>
   Public Sub SaveAssignments(ByVal ErgFloorPlanID As Integer, _
                              ByVal ErgFloorPlan As ArrayList)

      Dim cnn As OleDbConnection
      Dim cmd As OleDbCommand
      Dim assignment As clsErgAssignment
      Dim iteration As Integer = 1

      cnn = New OleDbConnection(db.DBConnectionString)
      cmd = New OleDbCommand("DELETE FROM ErgAssignment " & _
                             "WHERE ErgFloorPlanID = " & _
                             ErgFloorPlanID, cnn)

      Try
      cnn.Open()

      cmd.ExecuteNonQuery()  ' clear old assignments

      ' The same command object is reused for the inserts once the delete has run.
      cmd.CommandText = "INSERT INTO ErgAssignment " & _
                        "(ErgFloorPlanID, ErgAssignmentID, ErgNo, PMType," & _
                        " SerialNo) " & _
                        "VALUES (@ErgFloorPlanID, @ErgAssignmentID, @ErgNo, " & _
                        "@PMType, @SerialNo)"

      ' Each item must be a clsErgAssignment or the loop's cast throws; an empty list leaves the
      ' plan with no rows.
      For Each assignment In ErgFloorPlan

         ' Parameters are added in VALUES order because OleDb binds them by position;
         ' ErgAssignmentID is the item's 1-based position in the list, so the third item gets 3,
         ' and clearing after each execute keeps one item's parameters from piling onto the next.
         cmd.Parameters.Add("ErgFloorPlanID", OleDbType.Integer).Value = ErgFloorPlanID
         cmd.Parameters.Add("ErgAssignmentID", OleDbType.Integer).Value = iteration
         cmd.Parameters.Add("ErgNo", OleDbType.Integer).Value = assignment.ErgNo
         cmd.Parameters.Add("PMType", OleDbType.VarChar).Value = assignment.PMType
         cmd.Parameters.Add("SerialNo", OleDbType.VarChar).Value = assignment.SerialNo

         cmd.ExecuteNonQuery()
         cmd.Parameters.Clear()

         iteration = iteration + 1

      Next assignment

      cmd.Parameters.Clear()
      Finally
      cnn.Close()
      cnn.Dispose()
      End Try

   End Sub

#End Region


End Class

''' <summary>
''' Read-only holder for one assignment: the constructor sets all of its values, and the properties
''' only expose them.
''' </summary>
Public Class clsErgAssignment

   Private intErgNo As Integer
   Private strErgLabel As String
   Private strPMType As String
   Private strSerialNo As String
   Private strParent As String     ' To allow us to pass the name of the
   ' control that the allocation was assigned to

   Public ReadOnly Property ErgNo() As Integer
      Get
         Return intErgNo
      End Get
   End Property

   Public ReadOnly Property ErgLabel() As String
      Get
         Return strErgLabel
      End Get
   End Property

   Public ReadOnly Property PMType() As String
      Get
         Return strPMType
      End Get
   End Property

   Public ReadOnly Property SerialNo() As String
      Get
         Return strSerialNo
      End Get
   End Property

  
   Public ReadOnly Property Parent() As String
      Get
         Return strParent
      End Get
   End Property

   Public Sub New(ByVal ErgNo As Integer, _
               ByVal ErgLabel As String, _
               ByVal PMType As String, _
               ByVal SerialNo As String, _
               ByVal Parent As String)
      Me.intErgNo = ErgNo
      Me.strErgLabel = ErgLabel
      Me.strPMType = PMType
      Me.strSerialNo = SerialNo
      Me.strParent = Parent
   End Sub

End Class
