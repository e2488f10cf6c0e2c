''' <summary>
''' Sends one message through the AxObdaNex1 control with the form hidden, then records the outcome.
''' Load takes its settings from the first five lines of SmsZalrarexS2.txt beside the executable.
''' The control's notification appends True or False to that same file and starts a timer whose tick
''' closes the form.
''' </summary>
Public Class SmsZalrarexS2Form

    ''' <summary>
    ''' Only an sError notification sets this to False.
    ''' </summary>
    Dim Resultat As Boolean = True

    Private Sub SmsZalrarexS2Form_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Visible = False

        Dim FileReader As System.IO.StreamReader
        ' Lines are read in a fixed order: port, init string, prefix, recipient, message.
        FileReader = New System.IO.StreamReader(System.Windows.Forms.Application.StartupPath & "\SmsZalrarexS2.txt")
        Dim PortName As String
        Dim InitString As String
        Dim PrefixString As String
        Dim Recipient As String
        Dim Message As String
        PortName = FileReader.ReadLine
        InitString = FileReader.ReadLine
        PrefixString = FileReader.ReadLine
        Recipient = FileReader.ReadLine
        Message = FileReader.ReadLine
        FileReader.Close()

        AxObdaNex1.Port = PortName
        AxObdaNex1.Baud = ObdaNex.TxBaudRate.br19200
        AxObdaNex1.InitString = InitString
        AxObdaNex1.PrefixString = PrefixString
        AxObdaNex1.SendTo = Recipient
        AxObdaNex1.Text = Message
        AxObdaNex1.Send()

        ' The result is written once the control notifies it, which may be after Send returns.

    End Sub

    Private Sub AxObdaNex1_OnNotification(ByVal sender As Object, ByVal e As AxObdaNex.IObdaNexEvents_OnNotificationEvent) Handles AxObdaNex1.OnNotification
        ' Other states are ignored, so the form stays open until sSent or sError arrives.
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
        ' Append mode leaves the five input lines in place and adds the result after them.
        FileWriter = New System.IO.StreamWriter(System.Windows.Forms.Application.StartupPath & "\SmsZalrarexS2.txt", True)
        FileWriter.WriteLine(Resultat)
        FileWriter.Close()

        Timer1.Start()

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Stop()
        Close()
    End Sub

End Class
