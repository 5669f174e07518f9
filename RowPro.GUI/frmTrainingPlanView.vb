' Builds a calendar-style view of one training plan whose ID arrives in the form's Tag.
' DrawTrainingPlan first reads the plan's start date, length and optional days through one OleDb
' command whose text is swapped between queries. It then adds one uclTrainingPlanDay per day to a
' seven-column Monday-to-Sunday grid, with a week-number panel on the left and a weekly total
' panel on the right of each row. SetDayHeader uses the same column width so the headers line up
' with the grid.
Imports RowPro.OleDb

Public Class frmTrainingPlanView

#Region " Windows Form Designer generated code "

   ''' <summary>
   ''' Tag must already hold a numeric plan ID, or CInt fails. The loading form is hidden only after
   ''' the whole grid is built.
   ''' </summary>
   Private Sub frmTrainingPlanView_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      Me.pnlTrainingPlan.Tag = Me.Tag
      DrawTrainingPlan(CInt(Me.Tag))

      ' Fermes le formulaire de chargement
      frmLoading.HideForm()
   End Sub

   Private Sub ubtnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ubtnClose.Click
      Form.ActiveForm.Close()
   End Sub

#End Region

   ''' <summary>
   ''' The X position matches the day-panel column formula, so Monday sits at x=60 and Sunday six
   ''' panel widths further right. InStr is a substring test, so an OptionalDays value of "67" greys
   ''' Saturday and Sunday.
   ''' </summary>
   Private Sub SetDayHeader(ByVal DayCtrl As Label, ByVal DayNum As Integer, ByVal OptionalDays As String)
      Dim PnlDay As New uclTrainingPlanDay

      With DayCtrl
         .Location = New Point(60 + (DayNum - 1) * PnlDay.Size.Width, 10)
         .Size = New Size(PnlDay.Size.Width, 20)

         If InStr(OptionalDays, CStr(DayNum)) > 0 Then .BackColor = Color.LightGray
      End With
   End Sub

   Private Sub DrawTrainingPlan(ByVal intTrainingPlanID As Integer)

      Dim intCol As Integer = 1

      ' Modifie le pointeur de la souris
      Cursor.Current = Cursors.WaitCursor

      Dim intWeekDay, intDay As Integer
      Dim datStartDate As Date, intTotalDays As Integer
      Dim intTotalForWeek As Integer
      Dim strOptionalDays As String
      Dim EventType As conEventType

      Dim conTrainingPlan As New OleDb.OleDbConnection(db.DBConnectionString)
      Dim cmd As New OleDbCommand(sqlStartDateOfTrainingPlan, conTrainingPlan)
      Dim reader As OleDbDataReader = Nothing

      Try

      ' Sauvegarde le identifiant du plan d'entrainement
      cmd.Parameters.Clear()
      ' Every query below reuses this parameter collection. OleDb binds parameters by position, so
      ' Day, which is added later, follows TrainingPlanID.
      cmd.Parameters.Add("@TrainingPlanID", OleDbType.Numeric).Value = intTrainingPlanID

      ' Recherche la date de commencement du plan d'entrainement (prend la plus vieille seance enregistree)
      conTrainingPlan.Open()
      datStartDate = CDate(cmd.ExecuteScalar)

      ' This is the column of the first day, counting Monday as 0; a Wednesday start gives 2.
      intWeekDay = Weekday(datStartDate, vbMonday) - 1

      ' Recherche le nombre total de jours du plan d'entrainement
      cmd.CommandText = sqlTotalDaysInTrainingPlan
      intTotalDays = CInt(cmd.ExecuteScalar)

      ' Recherche les journees optionelles
      cmd.CommandText = "SELECT IIF(ISNULL(OptionalDays),'',OptionalDays) AS OptionalDays from TrainingPlan where TrainingPlanID=@TrainingPlanID"
      strOptionalDays = CStr(cmd.ExecuteScalar)

      cmd.CommandText = sqlTrainingDayInfo
      ' Day is added once here, and the loop changes only its value.
      cmd.Parameters.Add("Day", OleDbType.Numeric).Value = 1

      ' Affecte l'entete du plan d'entrainement
      Me.Text = String.Format(ml_string(1142, "RowPro Training Plan for {0} {1} ({2})"), clsUser.FirstNames, clsUser.Surname, Format(datStartDate, "d MMM yyyy") & " - " & Format(DateAdd(DateInterval.Day, intTotalDays - 1, datStartDate), "d MMM yyyy"))

      Dim PnlDay As New uclTrainingPlanDay
      Dim pnlWeek As New uclTrainingPlanWeek

      ' Affecte les headers des journees
      SetDayHeader(LabMonday, 1, strOptionalDays)
      SetDayHeader(LabTuesday, 2, strOptionalDays)
      SetDayHeader(LabWednesday, 3, strOptionalDays)
      SetDayHeader(LabThursday, 4, strOptionalDays)
      SetDayHeader(LabFriday, 5, strOptionalDays)
      SetDayHeader(LabSaturday, 6, strOptionalDays)
      SetDayHeader(LabSunday, 7, strOptionalDays)

      ' Affecte l'entete du total hebdomadaire
      With LabTotal
         .Location = New Point(60 + 7 * PnlDay.Size.Width + 10, 10)
         .Size = New Size(pnlWeek.Size.Width, 20)
      End With

      ' Affecte l'entete des semaines
      With LabWeek
         .Location = New Point(10, 10)
         .Size = New Size(pnlWeek.Size.Width, 20)
      End With

      ' Day d goes to grid index d + intWeekDay - 1. Its column is that index Mod 7 and its row is
      ' the index \ 7, with each row one panel height below y=36. With a Wednesday start, day 1
      ' lands in column 2 of row 0, and day 6 (index 7) lands in column 0 of row 1.
      For intDay = 1 To intTotalDays
         PnlDay = New uclTrainingPlanDay()
         With PnlDay
            ' Recherche les informations de la curre seance du plan d'entrainement
            cmd.Parameters("Day").Value = intDay
            ' The reader is closed after each day, before the next ExecuteReader runs on the same
            ' connection.
            reader = cmd.ExecuteReader

            With reader
               Do While .Read
                  PnlDay.BackColor = Color.FromArgb(CInt(.Item("Color")))
                  PnlDay.lblRest.Visible = False
                  PnlDay.lblRest.BringToFront()
                  PnlDay.lblSessionType.Text = CStr(.Item("TrainingType"))
                  PnlDay.lblRowType.Text = CStr(.Item("Duration") & IIf(.Item("EventTypeID") = 1, "m", "min"))
                  PnlDay.lblTotalTime.Text = CStr(IIf(.Item("IntervalReps") = 0, "", .Item("RowDescription")))

                  ' Accumule le total hebdomadaire
                  If EventType = conEventType.None Then EventType = CType(CInt(.Item("EventTypeID")), conEventType)
                  ' In a distance week, sessions whose EventTypeID is not 1 are multiplied by 222
                  ' before they are added.
                  If EventType = conEventType.Distance Then
                     If CInt(.Item("EventTypeID")) = 1 Then
                        intTotalForWeek += .Item("Duration")
                     Else
                        intTotalForWeek += .Item("Duration") * 222
                     End If
                  Else
                     intTotalForWeek += .Item("Duration")
                  End If
               Loop

               ' Ferme le lecteur
               .Close()
            End With

            ' Position de la journee
            .Location = New Point(60 + ((intDay + intWeekDay - 1) Mod 7) * PnlDay.Size.Width, 36 + ((intDay + intWeekDay - 1) \ 7) * PnlDay.Size.Height)
            ' Affecte le numero de la journee
            .Tag = intDay

            ' A week panel starts at each Monday column and also at day 1, so a plan that starts
            ' midweek still gets a header for its partial first row.
            If (intDay + intWeekDay - 1) Mod 7 = 0 Or intDay = 1 Then
               pnlWeek = New uclTrainingPlanWeek
               With pnlWeek
                  .BackColor = colTrainingPlanWeek
                  .lblWeekNo.Text = CStr(intCol)

                  ' Pour la premiere semaine, affiche les dates de la premiere semaine
                  If intDay = 1 Then
                     ' For day 1, this steps back intWeekDay days to the Monday of the start week:
                     ' 1 - 2 - 1 = -2 days from a Wednesday. Every later week starts on a Monday,
                     ' so intDay - 1 days after the start is already that Monday.
                     .lblWeekInfo.Text = Format(DateAdd(DateInterval.Day, intDay - intWeekDay - 1, datStartDate), "d MMM")
                  Else
                     .lblWeekInfo.Text = Format(DateAdd(DateInterval.Day, intDay - 1, datStartDate), "d MMM")
                  End If

                  ' Position de la semaine
                  .Location = New Point(10, 36 + ((intDay + intWeekDay - 1) \ 7) * PnlDay.Size.Height)
               End With

               ' Ajoute la nouvelle semaine
               pnlTrainingPlan.Controls.Add(pnlWeek)
            End If

            ' A week closes on the Sunday column or on the last day, so a short final week still
            ' shows its total. The header and total of a week share intCol because it is
            ' incremented only here.
            If (intDay + intWeekDay - 1) Mod 7 = 6 Or intDay = intTotalDays Then
               pnlWeek = New uclTrainingPlanWeek
               With pnlWeek
                  .BackColor = colTrainingPlanWeekTotal
                  .lblWeekNo.Text = CStr(intCol)
                  .lblWeekInfo.Text = CStr(intTotalForWeek)

                  ' Position du total hebdomadaire
                  .Location = New Point(60 + 7 * PnlDay.Size.Width + 10, 36 + ((intDay + intWeekDay - 1) \ 7) * PnlDay.Size.Height)
               End With

               intTotalForWeek = 0
               EventType = conEventType.None

               ' Incremente le numero d'iteration
               intCol += 1

               ' Ajoute le nouvel element
               pnlTrainingPlan.Controls.Add(pnlWeek)
            End If
         End With

         ' Ajoute la nouvelle journee
         pnlTrainingPlan.Controls.Add(PnlDay)
         ' Each day panel's index in the controls collection is set to its day number.
         pnlTrainingPlan.Controls.SetChildIndex(PnlDay, intDay)
      Next

      Finally
         ' The reader, the connection and the cursor are reset on every exit, including an
         ' exception thrown mid-read.
         If reader IsNot Nothing AndAlso Not reader.IsClosed Then reader.Close()

         ' Ferme la connexion
         conTrainingPlan.Close()

         ' Modifie le pointeur de la souris
         Cursor.Current = Cursors.Default
      End Try
   End Sub

   Private Sub ubtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ubtnPrint.Click
      Dim MyReportViewer As New frmReportViewer
      ' The plan ID comes from the form's Tag, and the second argument is fixed at 1.
      MyReportViewer.PrintPlan(CInt(Me.Tag), 1)
   End Sub
End Class
