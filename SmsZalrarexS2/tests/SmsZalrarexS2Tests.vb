''' <summary>
''' Runs SmsZalrarexS2.exe as the program it is, from this folder, where the build puts it beside
''' AxObdaNex and the ObdaNex stand-in that CreateObject finds.
''' </summary>
Public Class SmsZalrarexS2Tests

    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' Writes the five input lines, runs the program under mono and returns the file afterwards,
    ''' when it holds the inputs and then the appended result.
    ''' </summary>
    Private Function Run(ParamArray lines As String()) As String()
        Dim file As String = Path.Combine(Folder, "SmsZalrarexS2.txt")
        System.IO.File.WriteAllLines(file, lines)
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "SmsZalrarexS2.exe") & """")
        info.UseShellExecute = False
        ' MONO_IOMAP=all lets the program's backslash path to SmsZalrarexS2.txt find the file
        ' written here.
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program As Process = Process.Start(info)
            ' The program closes only after the control reports sent or error, so a 30 s limit
            ' fails the test instead of hanging.
            Assert.True(program.WaitForExit(30000))
        End Using
        Return System.IO.File.ReadAllLines(file)
    End Function

    <Fact>
    Public Sub SendsTheMessageToTheModemAndAppendsTrue()
        ' A fresh temp path per run keeps runs from sharing a modem link.
        Dim link As String = Path.Combine(Path.GetTempPath(), "modem-" & Guid.NewGuid().ToString("N"))
        Dim info As New ProcessStartInfo("python3", """" & Path.Combine(Folder, "gsm_modem.py") & """ """ & link & """")
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        Using modem As Process = Process.Start(info)
            Try
                ' Blocking on this first line keeps Run from opening the port before it exists.
                modem.StandardOutput.ReadLine() ' the modem is listening once it has said so

                Dim lines As String() = Run(link, "AT", "+33", "612345678", "Bonjour")

                ' WriteLine of the Boolean gives "True" after the five unchanged inputs.
                Assert.Equal({link, "AT", "+33", "612345678", "Bonjour", "True"}, lines)
                Assert.Equal("SMS to +33612345678: Bonjour", modem.StandardOutput.ReadLine())
            Finally
                ' Finally kills the modem and deletes the link even when an assertion fails.
                modem.Kill()
                System.IO.File.Delete(link)
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub AppendsFalseWhenNoModemAnswersOnThePort()
        ' Only the error notification sets Resultat to False, so "False" shows the send failed.
        Dim lines As String() = Run("/nonexistent/modem", "AT", "+33", "612345678", "Bonjour")

        Assert.Equal({"/nonexistent/modem", "AT", "+33", "612345678", "Bonjour", "False"}, lines)
    End Sub

End Class
