''' <summary>
''' Drop-down list of country names that fills itself in its constructor, so any form that places
''' one gets the same fixed list without setting Items. It derives from the standard ComboBox, so
''' selection, Text and events behave as in that control; the constructor only supplies the entries.
''' </summary>
Public Class CountryLookup
    Inherits System.Windows.Forms.ComboBox

    Public Sub New()
        MyBase.New()
        ' The list is added only when the box holds no items at the moment the constructor runs,
        ' so the entries are not appended a second time on top of existing ones.
        If Me.Items.Count = 0 Then
            ' A blank entry comes first so that no country can be chosen, then the names follow in
            ' alphabetical order; each item is a plain string, so the selected item and Text are
            ' the name exactly as listed.
            Me.Items.AddRange(New Object() {"", _
            "Afghanistan", _
            "Argentina", _
            "Australia", _
            "Austria", _
            "Bahamas", _
            "Barbados", _
            "Belarus", _
            "Belgium", _
            "Bolivia", _
            "Bosnia and Herzegovina", _
            "Brazil", _
            "Brunei Darussalam", _
            "Bulgaria", _
            "Canada", _
            "Cape Verde", _
            "Chile", _
            "China", _
            "Colombia", _
            "Costa Rica", _
            "Croatia", _
            "Cyprus", _
            "Czech Republic", _
            "Denmark", _
            "Dominican Republic", _
            "Ecuador", _
            "Egypt", _
            "El Salvador", _
            "Estonia", _
            "Finland", _
            "France", _
            "French Polynesia", _
            "Germany", _
            "Ghana", _
            "Greece", _
            "Guadeloupe", _
            "Guatemala", _
            "Honduras", _
            "Hungary", _
            "Iceland", _
            "India", _
            "Indonesia", _
            "Iran", _
            "Ireland", _
            "Israel", _
            "Italy", _
            "Jamaica", _
            "Japan", _
            "Jordan", _
            "Kazakstan", _
            "Kuwait", _
            "Latvia", _
            "Lebanon", _
            "Lithuania", _
            "Luxembourg", _
            "Macedonia", _
            "Malaysia", _
            "Malta", _
            "Mexico", _
            "Moldova", _
            "Namibia", _
            "Netherlands", _
            "Netherlands Antilles", _
            "New Zealand", _
            "North Korea", _
            "Norway", _
            "Oman", _
            "Pakistan", _
            "Panama", _
            "Paraguay", _
            "Peru", _
            "Philippines", _
            "Poland", _
            "Portugal", _
            "Puerto Rico", _
            "Reunion", _
            "Romania", _
            "Russia", _
            "Saudi Arabia", _
            "Singapore", _
            "Slovakia", _
            "Slovenia", _
            "South Africa", _
            "South Korea", _
            "Spain", _
            "Sri Lanka", _
            "Sweden", _
            "Switzerland", _
            "Taiwan", _
            "Thailand", _
            "Trinidad and Tobago", _
            "Turkey", _
            "Ukraine", _
            "United Arab Emirates", _
            "United Kingdom", _
            "United States", _
            "Uruguay", _
            "Venezuela", _
            "Viet Nam", _
            "Yugoslavia", _
            "Zimbabwe"})
        End If
    End Sub

End Class
