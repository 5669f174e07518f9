<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgRegistrationDetails
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgRegistrationDetails))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtSurname = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtAddress1 = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtCompany = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtAddress2 = New System.Windows.Forms.TextBox
        Me.txtSuburb = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtZipCode = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.CountryLookup = New RowPro.GUI.CountryLookup
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtEmailAddress = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtRetypePassword = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.StateLookup = New RowPro.GUI.StateLookup
        Me.Label15 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'txtFirstName
        '
        resources.ApplyResources(Me.txtFirstName, "txtFirstName")
        Me.txtFirstName.Name = "txtFirstName"
        '
        'txtSurname
        '
        resources.ApplyResources(Me.txtSurname, "txtSurname")
        Me.txtSurname.Name = "txtSurname"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'txtAddress1
        '
        resources.ApplyResources(Me.txtAddress1, "txtAddress1")
        Me.txtAddress1.Name = "txtAddress1"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'txtCompany
        '
        resources.ApplyResources(Me.txtCompany, "txtCompany")
        Me.txtCompany.Name = "txtCompany"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'txtAddress2
        '
        resources.ApplyResources(Me.txtAddress2, "txtAddress2")
        Me.txtAddress2.Name = "txtAddress2"
        '
        'txtSuburb
        '
        resources.ApplyResources(Me.txtSuburb, "txtSuburb")
        Me.txtSuburb.Name = "txtSuburb"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'txtCity
        '
        resources.ApplyResources(Me.txtCity, "txtCity")
        Me.txtCity.Name = "txtCity"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'txtZipCode
        '
        resources.ApplyResources(Me.txtZipCode, "txtZipCode")
        Me.txtZipCode.Name = "txtZipCode"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'txtPhone
        '
        resources.ApplyResources(Me.txtPhone, "txtPhone")
        Me.txtPhone.Name = "txtPhone"
        '
        'CountryLookup
        '
        Me.CountryLookup.FormattingEnabled = True
        Me.CountryLookup.Items.AddRange(New Object() {resources.GetString("CountryLookup.Items"), resources.GetString("CountryLookup.Items1"), resources.GetString("CountryLookup.Items2"), resources.GetString("CountryLookup.Items3"), resources.GetString("CountryLookup.Items4"), resources.GetString("CountryLookup.Items5"), resources.GetString("CountryLookup.Items6"), resources.GetString("CountryLookup.Items7"), resources.GetString("CountryLookup.Items8"), resources.GetString("CountryLookup.Items9"), resources.GetString("CountryLookup.Items10"), resources.GetString("CountryLookup.Items11"), resources.GetString("CountryLookup.Items12"), resources.GetString("CountryLookup.Items13"), resources.GetString("CountryLookup.Items14"), resources.GetString("CountryLookup.Items15"), resources.GetString("CountryLookup.Items16"), resources.GetString("CountryLookup.Items17"), resources.GetString("CountryLookup.Items18"), resources.GetString("CountryLookup.Items19"), resources.GetString("CountryLookup.Items20"), resources.GetString("CountryLookup.Items21"), resources.GetString("CountryLookup.Items22"), resources.GetString("CountryLookup.Items23"), resources.GetString("CountryLookup.Items24"), resources.GetString("CountryLookup.Items25"), resources.GetString("CountryLookup.Items26"), resources.GetString("CountryLookup.Items27"), resources.GetString("CountryLookup.Items28"), resources.GetString("CountryLookup.Items29"), resources.GetString("CountryLookup.Items30"), resources.GetString("CountryLookup.Items31"), resources.GetString("CountryLookup.Items32"), resources.GetString("CountryLookup.Items33"), resources.GetString("CountryLookup.Items34"), resources.GetString("CountryLookup.Items35"), resources.GetString("CountryLookup.Items36"), resources.GetString("CountryLookup.Items37"), resources.GetString("CountryLookup.Items38"), resources.GetString("CountryLookup.Items39"), resources.GetString("CountryLookup.Items40"), resources.GetString("CountryLookup.Items41"), resources.GetString("CountryLookup.Items42"), resources.GetString("CountryLookup.Items43"), resources.GetString("CountryLookup.Items44"), resources.GetString("CountryLookup.Items45"), resources.GetString("CountryLookup.Items46"), resources.GetString("CountryLookup.Items47"), resources.GetString("CountryLookup.Items48"), resources.GetString("CountryLookup.Items49"), resources.GetString("CountryLookup.Items50"), resources.GetString("CountryLookup.Items51"), resources.GetString("CountryLookup.Items52"), resources.GetString("CountryLookup.Items53"), resources.GetString("CountryLookup.Items54"), resources.GetString("CountryLookup.Items55"), resources.GetString("CountryLookup.Items56"), resources.GetString("CountryLookup.Items57"), resources.GetString("CountryLookup.Items58"), resources.GetString("CountryLookup.Items59"), resources.GetString("CountryLookup.Items60"), resources.GetString("CountryLookup.Items61"), resources.GetString("CountryLookup.Items62"), resources.GetString("CountryLookup.Items63"), resources.GetString("CountryLookup.Items64"), resources.GetString("CountryLookup.Items65"), resources.GetString("CountryLookup.Items66"), resources.GetString("CountryLookup.Items67"), resources.GetString("CountryLookup.Items68"), resources.GetString("CountryLookup.Items69"), resources.GetString("CountryLookup.Items70"), resources.GetString("CountryLookup.Items71"), resources.GetString("CountryLookup.Items72"), resources.GetString("CountryLookup.Items73"), resources.GetString("CountryLookup.Items74"), resources.GetString("CountryLookup.Items75"), resources.GetString("CountryLookup.Items76"), resources.GetString("CountryLookup.Items77"), resources.GetString("CountryLookup.Items78"), resources.GetString("CountryLookup.Items79"), resources.GetString("CountryLookup.Items80"), resources.GetString("CountryLookup.Items81"), resources.GetString("CountryLookup.Items82"), resources.GetString("CountryLookup.Items83"), resources.GetString("CountryLookup.Items84"), resources.GetString("CountryLookup.Items85"), resources.GetString("CountryLookup.Items86"), resources.GetString("CountryLookup.Items87"), resources.GetString("CountryLookup.Items88"), resources.GetString("CountryLookup.Items89"), resources.GetString("CountryLookup.Items90"), resources.GetString("CountryLookup.Items91"), resources.GetString("CountryLookup.Items92"), resources.GetString("CountryLookup.Items93"), resources.GetString("CountryLookup.Items94"), resources.GetString("CountryLookup.Items95"), resources.GetString("CountryLookup.Items96"), resources.GetString("CountryLookup.Items97"), resources.GetString("CountryLookup.Items98"), resources.GetString("CountryLookup.Items99"), resources.GetString("CountryLookup.Items100"), resources.GetString("CountryLookup.Items101"), resources.GetString("CountryLookup.Items102"), resources.GetString("CountryLookup.Items103"), resources.GetString("CountryLookup.Items104"), resources.GetString("CountryLookup.Items105"), resources.GetString("CountryLookup.Items106"), resources.GetString("CountryLookup.Items107"), resources.GetString("CountryLookup.Items108"), resources.GetString("CountryLookup.Items109"), resources.GetString("CountryLookup.Items110"), resources.GetString("CountryLookup.Items111"), resources.GetString("CountryLookup.Items112"), resources.GetString("CountryLookup.Items113"), resources.GetString("CountryLookup.Items114"), resources.GetString("CountryLookup.Items115"), resources.GetString("CountryLookup.Items116"), resources.GetString("CountryLookup.Items117"), resources.GetString("CountryLookup.Items118"), resources.GetString("CountryLookup.Items119"), resources.GetString("CountryLookup.Items120"), resources.GetString("CountryLookup.Items121"), resources.GetString("CountryLookup.Items122"), resources.GetString("CountryLookup.Items123"), resources.GetString("CountryLookup.Items124"), resources.GetString("CountryLookup.Items125"), resources.GetString("CountryLookup.Items126"), resources.GetString("CountryLookup.Items127"), resources.GetString("CountryLookup.Items128"), resources.GetString("CountryLookup.Items129"), resources.GetString("CountryLookup.Items130"), resources.GetString("CountryLookup.Items131"), resources.GetString("CountryLookup.Items132"), resources.GetString("CountryLookup.Items133"), resources.GetString("CountryLookup.Items134"), resources.GetString("CountryLookup.Items135"), resources.GetString("CountryLookup.Items136"), resources.GetString("CountryLookup.Items137"), resources.GetString("CountryLookup.Items138"), resources.GetString("CountryLookup.Items139"), resources.GetString("CountryLookup.Items140"), resources.GetString("CountryLookup.Items141"), resources.GetString("CountryLookup.Items142"), resources.GetString("CountryLookup.Items143"), resources.GetString("CountryLookup.Items144"), resources.GetString("CountryLookup.Items145"), resources.GetString("CountryLookup.Items146"), resources.GetString("CountryLookup.Items147"), resources.GetString("CountryLookup.Items148"), resources.GetString("CountryLookup.Items149"), resources.GetString("CountryLookup.Items150"), resources.GetString("CountryLookup.Items151"), resources.GetString("CountryLookup.Items152"), resources.GetString("CountryLookup.Items153"), resources.GetString("CountryLookup.Items154"), resources.GetString("CountryLookup.Items155"), resources.GetString("CountryLookup.Items156"), resources.GetString("CountryLookup.Items157"), resources.GetString("CountryLookup.Items158"), resources.GetString("CountryLookup.Items159"), resources.GetString("CountryLookup.Items160"), resources.GetString("CountryLookup.Items161"), resources.GetString("CountryLookup.Items162"), resources.GetString("CountryLookup.Items163"), resources.GetString("CountryLookup.Items164"), resources.GetString("CountryLookup.Items165"), resources.GetString("CountryLookup.Items166"), resources.GetString("CountryLookup.Items167"), resources.GetString("CountryLookup.Items168"), resources.GetString("CountryLookup.Items169"), resources.GetString("CountryLookup.Items170"), resources.GetString("CountryLookup.Items171"), resources.GetString("CountryLookup.Items172"), resources.GetString("CountryLookup.Items173"), resources.GetString("CountryLookup.Items174"), resources.GetString("CountryLookup.Items175"), resources.GetString("CountryLookup.Items176"), resources.GetString("CountryLookup.Items177"), resources.GetString("CountryLookup.Items178"), resources.GetString("CountryLookup.Items179"), resources.GetString("CountryLookup.Items180"), resources.GetString("CountryLookup.Items181"), resources.GetString("CountryLookup.Items182"), resources.GetString("CountryLookup.Items183"), resources.GetString("CountryLookup.Items184"), resources.GetString("CountryLookup.Items185"), resources.GetString("CountryLookup.Items186"), resources.GetString("CountryLookup.Items187"), resources.GetString("CountryLookup.Items188"), resources.GetString("CountryLookup.Items189"), resources.GetString("CountryLookup.Items190"), resources.GetString("CountryLookup.Items191"), resources.GetString("CountryLookup.Items192"), resources.GetString("CountryLookup.Items193"), resources.GetString("CountryLookup.Items194"), resources.GetString("CountryLookup.Items195"), resources.GetString("CountryLookup.Items196"), resources.GetString("CountryLookup.Items197"), resources.GetString("CountryLookup.Items198"), resources.GetString("CountryLookup.Items199"), resources.GetString("CountryLookup.Items200"), resources.GetString("CountryLookup.Items201")})
        resources.ApplyResources(Me.CountryLookup, "CountryLookup")
        Me.CountryLookup.Name = "CountryLookup"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'txtEmailAddress
        '
        resources.ApplyResources(Me.txtEmailAddress, "txtEmailAddress")
        Me.txtEmailAddress.Name = "txtEmailAddress"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'txtPassword
        '
        resources.ApplyResources(Me.txtPassword, "txtPassword")
        Me.txtPassword.Name = "txtPassword"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'txtRetypePassword
        '
        resources.ApplyResources(Me.txtRetypePassword, "txtRetypePassword")
        Me.txtRetypePassword.Name = "txtRetypePassword"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'StateLookup
        '
        Me.StateLookup.FormattingEnabled = True
        Me.StateLookup.Items.AddRange(New Object() {resources.GetString("StateLookup.Items"), resources.GetString("StateLookup.Items1"), resources.GetString("StateLookup.Items2"), resources.GetString("StateLookup.Items3"), resources.GetString("StateLookup.Items4"), resources.GetString("StateLookup.Items5"), resources.GetString("StateLookup.Items6"), resources.GetString("StateLookup.Items7"), resources.GetString("StateLookup.Items8"), resources.GetString("StateLookup.Items9"), resources.GetString("StateLookup.Items10"), resources.GetString("StateLookup.Items11"), resources.GetString("StateLookup.Items12"), resources.GetString("StateLookup.Items13"), resources.GetString("StateLookup.Items14"), resources.GetString("StateLookup.Items15"), resources.GetString("StateLookup.Items16"), resources.GetString("StateLookup.Items17"), resources.GetString("StateLookup.Items18"), resources.GetString("StateLookup.Items19"), resources.GetString("StateLookup.Items20"), resources.GetString("StateLookup.Items21"), resources.GetString("StateLookup.Items22"), resources.GetString("StateLookup.Items23"), resources.GetString("StateLookup.Items24"), resources.GetString("StateLookup.Items25"), resources.GetString("StateLookup.Items26"), resources.GetString("StateLookup.Items27"), resources.GetString("StateLookup.Items28"), resources.GetString("StateLookup.Items29"), resources.GetString("StateLookup.Items30"), resources.GetString("StateLookup.Items31"), resources.GetString("StateLookup.Items32"), resources.GetString("StateLookup.Items33"), resources.GetString("StateLookup.Items34"), resources.GetString("StateLookup.Items35"), resources.GetString("StateLookup.Items36"), resources.GetString("StateLookup.Items37"), resources.GetString("StateLookup.Items38"), resources.GetString("StateLookup.Items39"), resources.GetString("StateLookup.Items40"), resources.GetString("StateLookup.Items41"), resources.GetString("StateLookup.Items42"), resources.GetString("StateLookup.Items43"), resources.GetString("StateLookup.Items44"), resources.GetString("StateLookup.Items45"), resources.GetString("StateLookup.Items46"), resources.GetString("StateLookup.Items47"), resources.GetString("StateLookup.Items48"), resources.GetString("StateLookup.Items49"), resources.GetString("StateLookup.Items50"), resources.GetString("StateLookup.Items51"), resources.GetString("StateLookup.Items52"), resources.GetString("StateLookup.Items53"), resources.GetString("StateLookup.Items54"), resources.GetString("StateLookup.Items55"), resources.GetString("StateLookup.Items56"), resources.GetString("StateLookup.Items57"), resources.GetString("StateLookup.Items58"), resources.GetString("StateLookup.Items59"), resources.GetString("StateLookup.Items60"), resources.GetString("StateLookup.Items61"), resources.GetString("StateLookup.Items62"), resources.GetString("StateLookup.Items63"), resources.GetString("StateLookup.Items64"), resources.GetString("StateLookup.Items65"), resources.GetString("StateLookup.Items66"), resources.GetString("StateLookup.Items67"), resources.GetString("StateLookup.Items68"), resources.GetString("StateLookup.Items69"), resources.GetString("StateLookup.Items70"), resources.GetString("StateLookup.Items71"), resources.GetString("StateLookup.Items72"), resources.GetString("StateLookup.Items73"), resources.GetString("StateLookup.Items74"), resources.GetString("StateLookup.Items75"), resources.GetString("StateLookup.Items76"), resources.GetString("StateLookup.Items77"), resources.GetString("StateLookup.Items78"), resources.GetString("StateLookup.Items79"), resources.GetString("StateLookup.Items80"), resources.GetString("StateLookup.Items81"), resources.GetString("StateLookup.Items82"), resources.GetString("StateLookup.Items83"), resources.GetString("StateLookup.Items84"), resources.GetString("StateLookup.Items85"), resources.GetString("StateLookup.Items86"), resources.GetString("StateLookup.Items87"), resources.GetString("StateLookup.Items88"), resources.GetString("StateLookup.Items89"), resources.GetString("StateLookup.Items90"), resources.GetString("StateLookup.Items91"), resources.GetString("StateLookup.Items92"), resources.GetString("StateLookup.Items93"), resources.GetString("StateLookup.Items94"), resources.GetString("StateLookup.Items95"), resources.GetString("StateLookup.Items96"), resources.GetString("StateLookup.Items97"), resources.GetString("StateLookup.Items98"), resources.GetString("StateLookup.Items99"), resources.GetString("StateLookup.Items100"), resources.GetString("StateLookup.Items101"), resources.GetString("StateLookup.Items102"), resources.GetString("StateLookup.Items103"), resources.GetString("StateLookup.Items104"), resources.GetString("StateLookup.Items105"), resources.GetString("StateLookup.Items106"), resources.GetString("StateLookup.Items107"), resources.GetString("StateLookup.Items108"), resources.GetString("StateLookup.Items109"), resources.GetString("StateLookup.Items110"), resources.GetString("StateLookup.Items111"), resources.GetString("StateLookup.Items112"), resources.GetString("StateLookup.Items113"), resources.GetString("StateLookup.Items114"), resources.GetString("StateLookup.Items115"), resources.GetString("StateLookup.Items116"), resources.GetString("StateLookup.Items117"), resources.GetString("StateLookup.Items118"), resources.GetString("StateLookup.Items119")})
        resources.ApplyResources(Me.StateLookup, "StateLookup")
        Me.StateLookup.Name = "StateLookup"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'dlgRegistrationDetails
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.StateLookup)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtRetypePassword)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtEmailAddress)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.CountryLookup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtZipCode)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtSuburb)
        Me.Controls.Add(Me.txtAddress2)
        Me.Controls.Add(Me.txtAddress1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCompany)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSurname)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtFirstName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgRegistrationDetails"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFirstName As System.Windows.Forms.TextBox
    Friend WithEvents txtSurname As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAddress1 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtCompany As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtAddress2 As System.Windows.Forms.TextBox
    Friend WithEvents txtSuburb As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtZipCode As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents CountryLookup As RowPro.GUI.CountryLookup
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtEmailAddress As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtRetypePassword As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents StateLookup As RowPro.GUI.StateLookup
    Friend WithEvents Label15 As System.Windows.Forms.Label

End Class
