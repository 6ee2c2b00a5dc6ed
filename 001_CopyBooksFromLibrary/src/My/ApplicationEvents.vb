Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        ''' <summary>
        ''' The installer passes the old library's folders A and B and the new install folder, in
        ''' that order. An argument left off leaves its global empty.
        ''' </summary>
        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) Handles Me.Startup
            If e.CommandLine.Count > 0 Then g_sSourceFolderA = e.CommandLine(0)
            If e.CommandLine.Count > 1 Then g_sSourceFolderB = e.CommandLine(1)
            If e.CommandLine.Count > 2 Then g_sInstallFolder = e.CommandLine(2)
        End Sub

    End Class

End Namespace
