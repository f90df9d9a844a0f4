<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PopupForm
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur wird vom Windows Form-Designer benötigt.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.CancelFormButton = New System.Windows.Forms.Button()
        Me.SaveButton = New System.Windows.Forms.Button()
        Me.CheckBoxWindowsStart = New System.Windows.Forms.CheckBox()
        Me.NumericUpDownIntervall = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBoxServer = New System.Windows.Forms.TextBox()
        Me.TextBoxDatenbank = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBoxBenutzer = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBoxPasswort = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.NumericUpDownIntervall, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CancelFormButton
        '
        Me.CancelFormButton.Location = New System.Drawing.Point(164, 209)
        Me.CancelFormButton.Name = "CancelFormButton"
        Me.CancelFormButton.Size = New System.Drawing.Size(75, 23)
        Me.CancelFormButton.TabIndex = 0
        Me.CancelFormButton.Text = "Abbrechen"
        Me.CancelFormButton.UseVisualStyleBackColor = True
        '
        'SaveButton
        '
        Me.SaveButton.Location = New System.Drawing.Point(245, 209)
        Me.SaveButton.Name = "SaveButton"
        Me.SaveButton.Size = New System.Drawing.Size(75, 23)
        Me.SaveButton.TabIndex = 1
        Me.SaveButton.Text = "Speichern"
        Me.SaveButton.UseVisualStyleBackColor = True
        '
        'CheckBoxWindowsStart
        '
        Me.CheckBoxWindowsStart.AutoSize = True
        Me.CheckBoxWindowsStart.Location = New System.Drawing.Point(24, 56)
        Me.CheckBoxWindowsStart.Name = "CheckBoxWindowsStart"
        Me.CheckBoxWindowsStart.Size = New System.Drawing.Size(122, 17)
        Me.CheckBoxWindowsStart.TabIndex = 2
        Me.CheckBoxWindowsStart.Text = "Mit Windows starten"
        Me.CheckBoxWindowsStart.UseVisualStyleBackColor = True
        '
        'NumericUpDownIntervall
        '
        Me.NumericUpDownIntervall.Location = New System.Drawing.Point(96, 20)
        Me.NumericUpDownIntervall.Name = "NumericUpDownIntervall"
        Me.NumericUpDownIntervall.Size = New System.Drawing.Size(75, 20)
        Me.NumericUpDownIntervall.TabIndex = 4
        Me.NumericUpDownIntervall.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDownIntervall.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 13)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Prüfen alle"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(177, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Sekunden"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 90)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Server-Name"
        '
        'TextBoxServer
        '
        Me.TextBoxServer.Location = New System.Drawing.Point(96, 87)
        Me.TextBoxServer.Name = "TextBoxServer"
        Me.TextBoxServer.Size = New System.Drawing.Size(224, 20)
        Me.TextBoxServer.TabIndex = 8
        '
        'TextBoxDatenbank
        '
        Me.TextBoxDatenbank.Location = New System.Drawing.Point(96, 113)
        Me.TextBoxDatenbank.Name = "TextBoxDatenbank"
        Me.TextBoxDatenbank.Size = New System.Drawing.Size(224, 20)
        Me.TextBoxDatenbank.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(21, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(60, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Datenbank"
        '
        'TextBoxBenutzer
        '
        Me.TextBoxBenutzer.Location = New System.Drawing.Point(96, 139)
        Me.TextBoxBenutzer.Name = "TextBoxBenutzer"
        Me.TextBoxBenutzer.Size = New System.Drawing.Size(224, 20)
        Me.TextBoxBenutzer.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 142)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Benutzer"
        '
        'TextBoxPasswort
        '
        Me.TextBoxPasswort.Location = New System.Drawing.Point(96, 165)
        Me.TextBoxPasswort.Name = "TextBoxPasswort"
        Me.TextBoxPasswort.Size = New System.Drawing.Size(224, 20)
        Me.TextBoxPasswort.TabIndex = 14
        Me.TextBoxPasswort.UseSystemPasswordChar = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(50, 13)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Passwort"
        '
        'PopupForm
        '
        Me.AcceptButton = Me.SaveButton
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(332, 244)
        Me.Controls.Add(Me.TextBoxPasswort)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBoxBenutzer)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBoxDatenbank)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBoxServer)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.NumericUpDownIntervall)
        Me.Controls.Add(Me.CheckBoxWindowsStart)
        Me.Controls.Add(Me.SaveButton)
        Me.Controls.Add(Me.CancelFormButton)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PopupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DORRINEX-Mobile Auftragsüberwachung"
        CType(Me.NumericUpDownIntervall, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SaveButton As Button
    Friend WithEvents CancelFormButton As Button
    Friend WithEvents CheckBoxWindowsStart As CheckBox
    Friend WithEvents NumericUpDownIntervall As NumericUpDown
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBoxServer As TextBox
    Friend WithEvents TextBoxDatenbank As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBoxBenutzer As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBoxPasswort As TextBox
    Friend WithEvents Label6 As Label
End Class
