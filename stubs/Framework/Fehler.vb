' Stand-in for the maker's framework: the error and message functions (FehlerFunktionen). A
' message is shown in a small dialog with the buttons its style asks for. Written from the callers.
Namespace Dorrinex.Base.HW.Allgemein.Fehlerverwaltung

    Public Module FehlerFunktionen

        Public Enum ADErrorType
            Funktion
            Benutzerinformation
            FehlerMeldung
            WarningButOK
            QuestionYesNO
            ADerrMsg
            ADerrSystem
            adError
            Haupt_Fehler
            fError
            fSystemError
            criticalFailure
            criticalErr
            fCriticalError
        End Enum

        Public Enum ADErrButtonStyle
            OKonly
            OKStyle
            fOK
            adOKOnly
            YesNo
        End Enum

        Public Enum ADAcceptButton
            adAcceptDefault
            fButton1
        End Enum

        Public Enum ADCancelButton
            adCancelDefault
            fButton1
        End Enum

        ''' <summary>True once a critical error has been reported.</summary>
        Public Property KritischerFehler As Boolean

        ''' <summary>
        ''' Shows the message, or the exception's message when there is none, and returns the
        ''' answer as MsgBoxResult's number (OK 1, Yes 6, No 7).
        ''' </summary>
        Public Function FehlerAuswertung(user As String, ex As Exception, Optional fehlerTyp As ADErrorType = ADErrorType.Funktion,
                                         Optional meldung As String = "", Optional stil As ADErrButtonStyle = ADErrButtonStyle.OKonly,
                                         Optional mitProtokoll As Boolean = False, Optional mitDatenbank As Boolean = False,
                                         Optional text1 As String = "", Optional text2 As String = "", Optional text3 As String = "",
                                         Optional text4 As String = "", Optional text5 As String = "",
                                         Optional accept As ADAcceptButton = ADAcceptButton.adAcceptDefault,
                                         Optional cancel As ADCancelButton = ADCancelButton.adCancelDefault,
                                         Optional beenden As Boolean = False, Optional nummer As Integer = 0,
                                         Optional zusatz As String = "") As Integer
            If fehlerTyp = ADErrorType.criticalErr OrElse fehlerTyp = ADErrorType.fCriticalError Then KritischerFehler = True
            Dim text As String = If(String.IsNullOrEmpty(meldung) AndAlso ex IsNot Nothing, ex.Message, meldung)
            Dim app = Dorrinex.Framework.Base.ApplicationFactory.Application
            Using dlg As New Meldungsdialog(If(app Is Nothing, "DORRINEX", app.Appobj.Name), text, stil = ADErrButtonStyle.YesNo)
                Select Case dlg.ShowDialog()
                    Case DialogResult.Yes : Return MsgBoxResult.Yes
                    Case DialogResult.No : Return MsgBoxResult.No
                    Case Else : Return MsgBoxResult.Ok
                End Select
            End Using
        End Function

    End Module

    ''' <summary>The message dialog: its text in a label, OK or Ja/Nein.</summary>
    Public Class Meldungsdialog
        Inherits Form

        Public Sub New(titel As String, text As String, jaNein As Boolean)
            Me.Text = titel
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            ClientSize = New Size(420, 150)
            Controls.Add(New Label With {.Name = "Meldung", .Text = text, .Location = New Point(12, 12), .Size = New Size(396, 90)})
            If jaNein Then
                AcceptButton = Knopf("Ja", DialogResult.Yes, 240)
                CancelButton = Knopf("Nein", DialogResult.No, 330)
            Else
                AcceptButton = Knopf("OK", DialogResult.OK, 330)
            End If
        End Sub

        Private Function Knopf(text As String, ergebnis As DialogResult, x As Integer) As Button
            Dim b As New Button With {.Name = text, .Text = text, .DialogResult = ergebnis, .Location = New Point(x, 112)}
            Controls.Add(b)
            Return b
        End Function
    End Class

End Namespace
