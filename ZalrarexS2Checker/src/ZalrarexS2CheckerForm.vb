Imports System.IO

''' <summary>
''' Hidden form whose Timer1 polls every 2000 ms.
''' </summary>
Public Class ZalrarexS2CheckerForm
    Private WithEvents monProcess As Process
    Private compteur As Integer

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        compteur = 0
        ' The name is matched without the ".exe" extension.
        Dim monProcessZalrarex As Process() = Process.GetProcessesByName("zalrarexs2") 'on verifie si ZalrarexS2 tourne deja
        If monProcessZalrarex.Length > 0 Then 'Si ZalrarexS2 existe déjà un seul process, sinon il y a un bug parceque on n'a rien trouver si il n'existe pas
            If File.Exists(Application.StartupPath + "/ZalrarexS2Checker.txt") Then
                Dim objReader As New System.IO.StreamReader(Application.StartupPath + "/ZalrarexS2Checker.txt")
                Dim ligne As String
                ligne = objReader.ReadLine()
                ' Only the first line is checked; any other content leaves ZalrarexS2 running, but
                ' the file is still deleted.
                If ligne = "Reboot" Then
                    monProcessZalrarex(0).Kill()

                    Dim monProcess As New Process
                    monProcess.StartInfo.FileName = Application.StartupPath + "\ZalrarexS2.exe"
                    monProcess.StartInfo.CreateNoWindow = True ' ZalrarexS2 se lance sans afficher de la fenêtre Dos (console)
                    monProcess.StartInfo.UseShellExecute = False
                    monProcess.Start()

                    ' Close does not leave this method, so the reader is still closed and the file
                    ' deleted below.
                    Me.Close()
                End If
                objReader.Close()
                File.Delete(Application.StartupPath + "/ZalrarexS2Checker.txt")
            End If

        Else
            monProcess = New Process
            monProcess.StartInfo.FileName = Application.StartupPath + "\ZalrarexS2.exe"
            monProcess.StartInfo.CreateNoWindow = True ' ZalrarexS2 se lance sans afficher de la fenêtre Dos (console)
            monProcess.StartInfo.UseShellExecute = False
            monProcess.StartInfo.RedirectStandardError = True
            monProcess.StartInfo.RedirectStandardInput = True
            monProcess.StartInfo.RedirectStandardOutput = True
            monProcess.Start()
            ' The application ends once this main form closes.
            Me.Close()

        End If
        If Timer1.Enabled = False Then
            Timer1.Start()
        End If
    End Sub
End Class
