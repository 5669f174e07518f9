''' <summary>
''' Converts a pace between three forms named by the constants: time per 500, watts (2.8 over the
''' cube of time per unit distance), and a calorie figure of watts × 3.44 + 300. Results are whole
''' numbers; zero pace returns 0.
''' </summary>
Public Class clsPace

    Public Const per500m = 1
    Public Const Watts = 2
    Public Const Calories = 3

    Public Function ConvertPace(ByVal Pace As Decimal, ByVal ToPaceTypeId As Integer, ByVal FromPaceTypeId As Integer) As Decimal

        If Pace = 0 Then Return Nothing
        Select Case ToPaceTypeId
            Case clsPace.per500m

                If FromPaceTypeId = clsPace.Watts Then

                    Return CInt(((2.8 / Pace) ^ (1 / 3)) * 500)

                Else

                    Return CInt(((2.8 / ((Pace - 300) / 3.44)) ^ (1 / 3)) * 500)

                End If

            Case clsPace.Watts

                If FromPaceTypeId = clsPace.per500m Then

                    ' E.g. 125 per 500 gives 0.25 cubed = 0.015625, and 2.8 / 0.015625 = 179.2,
                    ' returned as 179.
                    Return CInt(2.8 / (Pace / 500) ^ 3)

                Else

                    Return CInt((Pace - 300) / 3.44)

                End If

            Case clsPace.Calories

                If FromPaceTypeId = clsPace.per500m Then

                    Return CInt(2.8 / (Pace / 500) ^ 3 * 3.44 + 300)

                Else

                    Return CInt(Pace * 3.44 + 300)

                End If

        End Select

    End Function

End Class
