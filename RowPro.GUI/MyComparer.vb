' Orders ListView rows by the text of one subitem column, converting both cells to the same type
' for the chosen format before comparing. Descending order is produced by inverting the sign of
' the comparison rather than by reversing afterwards.
Imports System.Collections
Imports System
Imports System.Windows.Forms
Public Class MyComparer
    Implements IComparer
    Private intColumn As Integer
    Private intFormat As Format
    Private intDirection As Direction

    Enum Direction
        Asc
        Desc
    End Enum
    Enum Format
        None
        StringValue
        TimeValue
        DateValue
        NumberValue
    End Enum

    ''' <summary>
    ''' Column indexes SubItems, so each row must have at least Column + 1 subitems.
    ''' </summary>
    Sub New(ByVal Column As Integer, ByVal Format As Format, ByVal Direction As Direction)
        intColumn = Column
        intFormat = Format
        intDirection = Direction
    End Sub
    Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements IComparer.Compare
        Dim ListItemX As System.Windows.Forms.ListViewItem = x
        Dim ListItemY As System.Windows.Forms.ListViewItem = y

        Dim ItemX As Object
        Dim ItemY As Object

        ' With Format.None no branch runs, both items stay Nothing and compare equal, so every
        ' pair returns 0.
        Select Case intFormat
            Case Format.StringValue
                ItemX = UCase(ListItemX.SubItems(intColumn).Text)
                ItemY = UCase(ListItemY.SubItems(intColumn).Text)
            Case Format.NumberValue
                ' CDec throws if a cell's text is not numeric.
                ItemX = CDec(ListItemX.SubItems(intColumn).Text)
                ItemY = CDec(ListItemY.SubItems(intColumn).Text)
            Case Format.DateValue
                ItemX = CDate(ListItemX.SubItems(intColumn).Text)
                ItemY = CDate(ListItemY.SubItems(intColumn).Text)
            Case Format.TimeValue
                ' Stripping colons turns "1:05:30" into 10530, so times compare as plain numbers.
                ItemX = CDec(Replace(ListItemX.SubItems(intColumn).Text, ":", ""))
                ItemY = CDec(Replace(ListItemY.SubItems(intColumn).Text, ":", ""))
        End Select
        If intDirection = Direction.Asc Then
            If ItemX < ItemY Then
                Return -1
            ElseIf ItemX = ItemY Then
                Return 0
            Else
                Return 1
            End If
        Else
            ' A larger item returns -1 here, so it sorts first.
            If ItemX > ItemY Then
                Return -1
            ElseIf ItemX = ItemY Then
                Return 0
            Else
                Return 1
            End If
        End If

    End Function
End Class
