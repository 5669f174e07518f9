''' <summary>
''' A ComboBox that fills itself when constructed with a blank entry followed by the two-letter US
''' state and territory postal codes. Because Sorted is not set, the items appear in the order
''' listed, which is alphabetical, so the blank choice sits at index 0.
''' </summary>
Public Class StateLookup
    Inherits ComboBox
    Sub New()
        MyBase.new()
        ' Items are added only when the list is still empty, so anything already present after the
        ' base constructor is kept and is not duplicated.
        If Me.Items.Count = 0 Then
            ' The empty string at index 0 gives a blank choice ahead of the codes.
            Me.Items.AddRange(New Object() { _
                "", _
                "AK", _
                "AL", _
                "AR", _
                "AS", _
                "AZ", _
                "CA", _
                "CO", _
                "CT", _
                "DC", _
                "DE", _
                "FL", _
                "FM", _
                "GA", _
                "GU", _
                "HI", _
                "IA", _
                "ID", _
                "IL", _
                "IN", _
                "KS", _
                "KY", _
                "LA", _
                "MA", _
                "MD", _
                "ME", _
                "MH", _
                "MI", _
                "MN", _
                "MO", _
                "MP", _
                "MS", _
                "MT", _
                "NC", _
                "ND", _
                "NE", _
                "NH", _
                "NJ", _
                "NM", _
                "NV", _
                "NY", _
                "OH", _
                "OK", _
                "OR", _
                "PA", _
                "PR", _
                "PW", _
                "RI", _
                "SC", _
                "SD", _
                "TN", _
                "TX", _
                "UT", _
                "VA", _
                "VI", _
                "VT", _
                "WA", _
                "WI", _
                "WV", _
                "WY"})
        End If
    End Sub
End Class
