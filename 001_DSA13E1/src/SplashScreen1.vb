Public NotInheritable Class SplashScreen1

#Region "Events"
    ''' <summary>
    ''' If this program is already executed by the user it will close down this one
    ''' </summary>
    Private Sub SplashScreen1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Start, wenn noch nicht gestartet
        If Start.ClassProgs.AppPrevInstance() Then
            ' The flag is set before Application.Exit and End. End stops the process at once, so
            ' the label setup below never runs for a second copy.
            Start.Flag_ENDE = True
            Application.Exit()
            End
        End If
        lb_Programm.Text = Start.ProgVariablen.Programmtext
        'Version ausgeben (Nummer):
        lb_Version.Text = "Version: " & Start.strVersion
        lb_Copyright.Text = My.Application.Info.CompanyName
    End Sub
#End Region

End Class
