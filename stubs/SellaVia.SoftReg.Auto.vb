' Stand-in for the outside WPF registration library SellaVia.SoftReg.Auto (the registration
' control the splash hosts and the registration window of the Registration menu), which can't be
' had here. WPF doesn't run under Mono: the control is an empty WPF UserControl that only
' compiles; the window tells the user that the licence stays refused. Neither ever unlocks.
Namespace SellaVia.SoftReg.Auto

    Public Class RegistrationControl
        Inherits System.Windows.Controls.UserControl

        ''' <summary>Never raised: the licence is never accepted.</summary>
        Public Event OkStart As EventHandler
        Public Event Canceling As EventHandler

        Public Sub New(softReg As IHDSoftReg, option1 As Boolean, option2 As Boolean, option3 As Boolean, option4 As Boolean, text As String)
        End Sub

        ''' <summary>The control has no XAML to load.</summary>
        Public Sub InitializeComponent()
        End Sub
    End Class

    Public Class RegistrationWindow

        Private _SoftReg As IHDSoftReg

        Public Sub New(softReg As IHDSoftReg, option1 As Boolean, option2 As Boolean, option3 As Boolean, option4 As Boolean, text As String)
            _SoftReg = softReg
        End Sub

        Public Function ShowDialog() As Boolean?
            MessageBox.Show("Die Registrierung ist hier nicht verfügbar; die Lizenz bleibt verweigert (Restlaufzeit " & _SoftReg.RemainingTerm & " Tage).",
                            "Software-Registrierung", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        End Function
    End Class

End Namespace
