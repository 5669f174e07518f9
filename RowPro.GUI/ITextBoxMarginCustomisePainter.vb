''' <summary>
''' Draws the margin of a text box for TextBoxMarginCustomise.CustomPainter: GetMarginWidth is the
''' width reserved, Draw paints it into rec (isRtoL for right-to-left boxes).
''' </summary>
Public Interface ITextBoxMarginCustomisePainter
    Function GetMarginWidth() As Integer
    Sub Draw(ByVal g As Graphics, ByVal rec As Rectangle, ByVal isRtoL As Boolean)
End Interface
