Imports System.Data
Imports System.IO
Imports System.Windows.Forms
Imports RowPro.GUI

''' <summary>
''' The PM3 LogCard screen (frmPm3LoadRow, opened from the rowing log) on the stand-in's card
''' reader, whose card is an image file.
''' </summary>
Public Class CardTests

    Private ReadOnly card As String = Folder & "logcard.bin"

    Public Sub New()
        Program.Start()
        Environment.SetEnvironmentVariable("RP_CARD_IMAGE", card)
        File.Delete(Folder & "LogCardBackup.hex")
    End Sub

    ''' <summary>
    ''' A card as a PM leaves it: user 1 "ANN LEE" with one result, a 2000 m piece rowed in 7:30.0
    ''' at 26 spm on 14 March 2021 at 19:05 (the layout frmPm3LoadRow's card classes read).
    ''' </summary>
    Private Sub WriteCard()
        Dim image(32767) As Byte
        For i As Integer = 0 To image.Length - 1
            image(i) = 255
        Next
        image(48) = 0                                                   ' user slot 0 in use
        Text.Encoding.ASCII.GetBytes("ANN LEE".PadRight(20)).CopyTo(image, 50)
        Put(image, 338 + 71, 3, 3948)                                   ' the user's latest result
        Dim row As Integer = 3948
        image(row) = 0                                                  ' a result, not deleted
        image(row + 1) = WorkoutType.FixedDistanceNoSplits
        image(row + 2) = CByte((21 << 1) Or (14 >> 4))                  ' 2021, day 14
        image(row + 3) = CByte(((14 And 15) << 4) Or 3)                 ' March
        image(row + 4) = 19
        image(row + 5) = 5
        Put(image, row + 12 + 3, 3, 4500)                               ' tenths of a second
        Put(image, row + 12 + 6, 2, 2000)                               ' metres
        image(row + 12 + 8) = 26
        image(row + 12 + 12) = 150
        File.WriteAllBytes(card, image)
    End Sub

    ''' <summary>Numbers on the card are stored high byte first.</summary>
    Private Shared Sub Put(ByVal image() As Byte, ByVal at As Integer, ByVal count As Integer, ByVal value As Integer)
        For i As Integer = count - 1 To 0 Step -1
            image(at + i) = CByte(value And 255)
            value >>= 8
        Next
    End Sub

    Private Shared Function Read(ByVal image() As Byte, ByVal at As Integer, ByVal count As Integer) As Integer
        Dim value As Integer
        For i As Integer = 0 To count - 1
            value = (value << 8) Or image(at + i)
        Next
        Return value
    End Function

    ''' <summary>
    ''' Read Card lists the card's results; Add puts the chosen one into the signed-in user's log.
    ''' A set piece chosen for the first workout is written onto the card with Save Workouts.
    ''' </summary>
    <Fact>
    Public Sub CardResultsGoIntoTheLogAndWorkoutsOntoTheCard()
        Dim id As Integer = NewUser("Ann", "Lee").UserID
        WriteCard()
        Dim listed As New List(Of String)
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmPm3LoadRow Then Return False
                Pump(Function() Field(Of Button)(f, "btnReadCard").Enabled)
                Click(f, "btnReadCard")
                Assert.Equal("ANN LEE", CType(Field(Of ComboBox)(f, "comUserList").SelectedItem, PM3SmartCardUser).UserIdentifierString)
                For Each item As ListViewItem In Field(Of ListView)(f, "LsvRows").Items
                    listed.Add(String.Join(" | ", item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Skip(3).Select(Function(s) s.Text)))
                Next
                Click(f, "btnSelectAll")
                Click(f, "btnAdd")
                Field(Of TabControl)(f, "tabPM3LogCard").SelectedIndex = 1
                Click(f, "btnChangeWorkout1")
                Click(f, "btnSaveWorkouts")
                Click(f, "btnClose")
                Return True
            End Function,
            Dialogs.Press("OK"),
            Function(f As Form)
                If TypeOf f IsNot frmWorkoutSelector Then Return False
                SelectItem(Field(Of ListView)(f, "LsvSession"), "500m")
                Click(f, "btnOK")
                Return True
            End Function)
            Dim frm As New frmPm3LoadRow
            frm.ShowDialog(frmPm3LoadRow.StartTab.Rows)
            Assert.True(dialogs.Done)
            Assert.Contains("Imported 1 of 1 selected Results to the Rowing Log.", dialogs.Texts(1))
        End Using

        Assert.Equal(1, listed.Count)
        Dim row As DataRow = Db.GetDataSet(New DataSet, "SELECT Row.* FROM [Row] INNER JOIN UserRow ON Row.RowID = UserRow.RowID WHERE UserRow.UserID = " & id).Tables(0).Rows(0)
        Assert.Equal(2000.0, CDbl(row("TotalDistance")))
        Assert.Equal(450000.0, CDbl(row("TotalTime")))
        Assert.Equal(#3/14/2021 7:05:00 PM#, CDate(row("RowDate")))

        ' the first workout of user 1: a 500 m piece with 400 m splits
        Dim image() As Byte = File.ReadAllBytes(card)
        Assert.Equal(131, CInt(image(1448)))
        Assert.Equal(CInt(WorkoutType.FixedDistanceSplits), CInt(image(1449)))
        Assert.Equal(500, Read(image, 1448 + 5, 3))
        Assert.Equal(400, Read(image, 1448 + 10, 2))
        ' the result stays on the card
        Assert.Equal(2000, Read(image, Read(image, 338 + 71, 3) + 12 + 6, 2))
    End Sub

    ''' <summary>
    ''' OK in the workout selector with nothing chosen (a user with no training plan has an empty
    ''' plan list) does not answer OK, so no blank workout goes onto the card.
    ''' </summary>
    <Fact>
    Public Sub OKWithNoWorkoutChosenIsNoAnswer()
        NewUser("Ann", "Lee")
        WriteCard()
        Dim answer As DialogResult = DialogResult.Abort
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmPm3LoadRow Then Return False
                Pump(Function() Field(Of Button)(f, "btnReadCard").Enabled)
                Click(f, "btnReadCard")
                Field(Of TabControl)(f, "tabPM3LogCard").SelectedIndex = 1
                Click(f, "btnChangeWorkout1")
                Click(f, "btnClose")
                Return True
            End Function,
            Function(f As Form)
                If TypeOf f IsNot frmWorkoutSelector Then Return False
                Field(Of RadioButton)(f, "btnTrainingPlan").Checked = True
                Click(f, "btnOK")
                answer = f.DialogResult
                Click(f, "btnCancel")
                Return True
            End Function)
            Dim frm As New frmPm3LoadRow
            frm.ShowDialog(frmPm3LoadRow.StartTab.Rows)
            Assert.True(dialogs.Done)
        End Using
        Assert.Equal(DialogResult.None, answer)
    End Sub

    ''' <summary>
    ''' A card with two users, ANN LEE in slot 1 and BOB RAY in slot 2, each with one result: Save
    ''' Workouts gives each user a count of its own results and a checksum over its own totals.
    ''' </summary>
    <Fact>
    Public Sub SavedWorkoutsKeepEachUsersTotals()
        WriteCard()
        Dim image() As Byte = File.ReadAllBytes(card)
        image(48 + 58) = 0                                              ' user slot 1 in use
        Text.Encoding.ASCII.GetBytes("BOB RAY".PadRight(20)).CopyTo(image, 50 + 58)
        Array.Copy(image, 3948, image, 3974, 26)                        ' the same result for him
        Put(image, 338 + 222 + 71, 3, 3974)
        File.WriteAllBytes(card, image)
        Using dialogs As New Dialogs(
            Function(f As Form)
                If TypeOf f IsNot frmPm3LoadRow Then Return False
                Pump(Function() Field(Of Button)(f, "btnReadCard").Enabled)
                Click(f, "btnReadCard")
                Field(Of TabControl)(f, "tabPM3LogCard").SelectedIndex = 1
                Click(f, "btnSaveWorkouts")
                Click(f, "btnClose")
                Return True
            End Function)
            Dim frm As New frmPm3LoadRow
            frm.ShowDialog(frmPm3LoadRow.StartTab.Rows)
            Assert.True(dialogs.Done)
        End Using

        image = File.ReadAllBytes(card)
        For Each totals As Integer In {338, 338 + 222}
            Assert.Equal(1, Read(image, totals + 16, 2))
            Dim sum As Integer = 0
            For i As Integer = totals + 2 To totals + 73
                sum += image(i)
            Next
            Assert.Equal(sum, Read(image, totals, 2))
        Next
    End Sub

End Class
