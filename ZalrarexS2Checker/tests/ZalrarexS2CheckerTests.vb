''' <summary>
''' Runs ZalrarexS2Checker.exe as the program it is: its hidden form's Timer1 ticks every 2 s and
''' watches the ZalrarexS2 stand-in that the build puts beside it.
''' </summary>
Public Class ZalrarexS2CheckerTests
    Implements IDisposable

    Private ReadOnly Folder As String = AppDomain.CurrentDomain.BaseDirectory
    ''' <summary>
    ''' Tests write this file before starting the checker, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly Orders As String = Path.Combine(Folder, "ZalrarexS2Checker.txt")
    Private ReadOnly Started As New List(Of Process)

    ''' <summary>
    ''' Matching by name also finds copies the checker launched, which Started never holds.
    ''' </summary>
    Private Shared Function Running() As Integer()
        Return Process.GetProcessesByName("zalrarexs2").Select(Function(found) found.Id).ToArray()
    End Function

    ''' <summary>
    ''' Every process started here is recorded so Dispose can kill those still running.
    ''' </summary>
    Private Function Start(info As ProcessStartInfo) As Process
        Started.Add(Process.Start(info))
        Return Started.Last()
    End Function

    ''' <summary>
    ''' Polls every 100 ms and gives up silently after 10 s, so callers assert afterwards.
    ''' </summary>
    Private Shared Sub WaitUntil(done As Func(Of Boolean))
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While Not done() AndAlso waited.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(100)
        End While
    End Sub

    Private Function StartZalrarexS2() As Process
        Return Start(New ProcessStartInfo(Path.Combine(Folder, "ZalrarexS2.exe")))
    End Function

    Private Function StartChecker() As Process
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "ZalrarexS2Checker.exe") & """")
        info.UseShellExecute = False
        info.EnvironmentVariables("MONO_IOMAP") = "all"
        Return Start(info)
    End Function

    <Fact>
    Public Sub StartsZalrarexS2WhenNoneRunsAndEnds()
        ' This test needs no copy left running, which the previous test's Dispose ensures.
        Assert.Empty(Running())

        Assert.True(StartChecker().WaitForExit(10000))

        Assert.Single(Running())
    End Sub

    <Fact>
    Public Sub OnRebootRestartsZalrarexS2DeletesTheFileAndEnds()
        Dim before As Process = StartZalrarexS2()
        System.IO.File.WriteAllText(Orders, "Reboot" & vbLf)

        Assert.True(StartChecker().WaitForExit(10000))

        Assert.True(before.WaitForExit(2000))
        ' One running copy with a new id shows the old one was replaced, not kept.
        Assert.NotEqual(before.Id, Assert.Single(Running()))
        Assert.False(System.IO.File.Exists(Orders))
    End Sub

    <Fact>
    Public Sub OnOtherContentDeletesTheFileAndGoesOnPolling()
        Dim watched As Process = StartZalrarexS2()
        System.IO.File.WriteAllText(Orders, "Bonjour" & vbLf)

        Dim checker As Process = StartChecker()
        ' The checker's first tick deletes the file, so waiting for that avoids a fixed sleep.
        WaitUntil(Function() Not System.IO.File.Exists(Orders))

        Assert.False(System.IO.File.Exists(Orders))
        ' Still running after 3 s, longer than one 2 s tick, shows the checker keeps polling.
        Assert.False(checker.WaitForExit(3000))
        Assert.Equal({watched.Id}, Running())
    End Sub

    ''' <summary>Ends every process that a test or the checker started, by its id.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Union merges both sources so no id is killed twice.
        For Each id As Integer In Running().Union(Started.Where(Function(mine) Not mine.HasExited).Select(Function(mine) mine.Id))
            Process.GetProcessById(id).Kill()
        Next
        ' A killed ZalrarexS2 that the checker started is listed until init reaps it.
        WaitUntil(Function() Running().Length = 0)
        ' File.Delete does not throw when the file is already gone, as after the reboot test.
        System.IO.File.Delete(Orders)
    End Sub

End Class
