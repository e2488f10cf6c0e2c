Public Class SmsZalrarexS2Form

    Dim Resultat As Boolean = True

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False

        Dim FileReader As System.IO.StreamReader
        FileReader = New System.IO.StreamReader(System.Windows.Forms.Application.StartupPath & "\SmsZalrarexS2.txt")
        Dim Str1 As String
        Dim Str2 As String
        Dim Str3 As String
        Dim Str4 As String
        Dim Str5 As String
        ' The lines are, in order: port, init string, prefix, recipient and message.
        Str1 = FileReader.ReadLine
        Str2 = FileReader.ReadLine
        Str3 = FileReader.ReadLine
        Str4 = FileReader.ReadLine
        Str5 = FileReader.ReadLine
        FileReader.Close()

        AxObdaNex1.Port = Str1
        AxObdaNex1.Baud = ObdaNex.TxBaudRate.br19200
        AxObdaNex1.InitString = Str2
        AxObdaNex1.PrefixString = Str3
        AxObdaNex1.SendTo = Str4
        AxObdaNex1.Text = Str5
        AxObdaNex1.Send()

        ' The result is written once the control notifies it, which may be after Send returns.

    End Sub

    Private Sub AxObdaNex1_OnNotification(ByVal sender As Object, ByVal e As AxObdaNex.IObdaNexEvents_OnNotificationEvent) Handles AxObdaNex1.OnNotification
        Select Case e.theState
            Case ObdaNex.TxState.sSent
                RenvoiResultat()
            Case ObdaNex.TxState.sError
                Resultat = False
                RenvoiResultat()
        End Select
    End Sub

    Private Sub RenvoiResultat()
        Dim FileWriter As System.IO.StreamWriter
        ' This appends, so the five input lines stay first for the next run.
        FileWriter = New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\SmsZalrarexS2.txt", True)
        FileWriter.WriteLine(Resultat)
        FileWriter.Close()

        ' Closing from the Tick lets Load finish first, and closing the main form ends the
        ' application.
        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Close()
    End Sub

End Class
