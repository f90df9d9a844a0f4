''' <summary>
''' A settings dialog for server, database, user, password, Windows start and interval. The caller
''' fills the public fields, Load copies them into the controls, and each change handler writes its
''' control's value back into its field. Fields change while the user edits, whichever button closes
''' the form, so the caller should check DialogResult (OK from Save, Cancel from Cancel) before
''' using them.
''' </summary>
Public Class PopupForm
   Public intervall As Integer
   Public winStart As Boolean
   Public server As String
   Public datenBank As String
   Public benutzer As String
   Public passwort As String
   ''' <summary>
   ''' Every change handler sets this, and Load clears it at its end.
   ''' </summary>
   Private _saveFlag As Boolean = False
   Public Sub New()
      'Das ist nötig für den Designer.
      InitializeComponent()
      Icon = My.Resources.TrayIcon
   End Sub
   Private Sub CancelButton_Click(sender As Object, e As EventArgs) Handles CancelFormButton.Click
      DialogResult = DialogResult.Cancel
      Close()
   End Sub
   Private Sub SaveButton_Click(sender As Object, e As EventArgs) Handles SaveButton.Click
      DialogResult = DialogResult.OK
      Close()
   End Sub
   Private Sub TextBoxServer_TextChanged(sender As Object, e As EventArgs) Handles TextBoxServer.TextChanged
      server = TextBoxServer.Text
      _saveFlag = True
   End Sub
   Private Sub TextBoxDatenbank_TextChanged(sender As Object, e As EventArgs) Handles TextBoxDatenbank.TextChanged
      datenBank = TextBoxDatenbank.Text
      _saveFlag = True
   End Sub
   Private Sub TextBoxBenutzer_TextChanged(sender As Object, e As EventArgs) Handles TextBoxBenutzer.TextChanged
      benutzer = TextBoxBenutzer.Text
      _saveFlag = True
   End Sub
   Private Sub TextBoxPasswort_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPasswort.TextChanged
      passwort = TextBoxPasswort.Text
      _saveFlag = True
   End Sub
   Private Sub CheckBoxWindowsStart_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxWindowsStart.CheckedChanged
      winStart = CheckBoxWindowsStart.Checked
      _saveFlag = True
   End Sub
   Private Sub NumericUpDownIntervall_ValueChanged(sender As Object, e As EventArgs) Handles NumericUpDownIntervall.ValueChanged
      ' Convert.ToInt32 rounds a Decimal to the nearest integer, with halves going to the even
      ' neighbour: 2.5 becomes 2.
      intervall = Convert.ToInt32(NumericUpDownIntervall.Value)
      _saveFlag = True
   End Sub
   ''' <summary>
   ''' The four string fields must be set before the form is shown, because Trim on Nothing throws.
   ''' Setting each Text fires its TextChanged handler, so the trimmed value is written back into
   ''' the field.
   ''' </summary>
   Private Sub PopupForm_Load(sender As Object, e As EventArgs) Handles Me.Load
      TextBoxServer.Text = server.Trim
      TextBoxDatenbank.Text = datenBank.Trim
      TextBoxBenutzer.Text = benutzer.Trim
      TextBoxPasswort.Text = passwort.Trim
      CheckBoxWindowsStart.Checked = winStart
      ' Throws if intervall lies outside the control's Minimum and Maximum.
      NumericUpDownIntervall.Value = intervall
      ' Cleared last because the assignments above fire the change handlers, which set the flag.
      _saveFlag = False
   End Sub
End Class
