''' <summary>
''' Drives Form1 through its downloads, menus and account checks with real clicks, against a local
''' server that serves two videos from a temporary folder. The shared constructor builds that
''' folder, points the form's web requests at the server on port 8766, and starts the server on a
''' background thread. Modal windows would block a test, so Answer attaches a handler to a timer
''' that presses the queued button in each window and records message box texts. Wait pumps messages
''' until a condition holds, and Dispose stops both timers so nothing runs into the next test.
''' </summary>
Public Class JobTests
    Implements IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets a fresh form and timer.
    ''' </summary>
    Private ReadOnly form As New Form1
    Private ReadOnly answering As New Timer With {.Interval = 200}
    ''' <summary>
    ''' One random folder shared by every test in the class; downloads are saved here too.
    ''' </summary>
    Shared ReadOnly root As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Shared Sub New()
        ' The folder name is the id the server matches against the v parameter; the file name
        ' gives the title and extension.
        Directory.CreateDirectory(root + "/videos/78nyMHLONqo")
        File.WriteAllBytes(root + "/videos/78nyMHLONqo/Sample video.mp4", {1, 2, 3})
        Directory.CreateDirectory(root + "/videos/locked")
        File.WriteAllBytes(root + "/videos/locked/Locked.webm", {4})
        ' An empty file with this name makes the server report the video as ciphered.
        File.WriteAllText(root + "/videos/locked/ciphered", "")
        Environment.SetEnvironmentVariable("YOUTUBE_ADDRESS", "http://127.0.0.1:8766")
        ' Requests sent through the proxy reach the same server, which answers 404 to any host but
        ' 127.0.0.1.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:8766")
        ' A background thread, so the endless serving loop does not keep the process alive.
        Dim serving As New Threading.Thread(Sub() Server.Serve("8766", root + "/videos")) With {.IsBackground = True}
        serving.Start()
    End Sub

    ' Answers the next modal windows in turn from a WinForms timer of the test's own; keeps the message boxes' texts.
    Private Function Answer(ParamArray results As DialogResult()) As List(Of String)
        Dim texts As New List(Of String), answered As Integer = 0
        AddHandler answering.Tick, Sub()
                                   For Each dialog As Form In Application.OpenForms
                                       ' Only modal windows count, and only while answers remain;
                                       ' once they run out, later ticks do nothing.
                                       If dialog.Modal AndAlso answered < results.Length Then
                                           ' The field is private and read by reflection; a window
                                           ' without it records no text but still uses up an
                                           ' answer.
                                           Dim text = dialog.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                           If text IsNot Nothing Then texts.Add(text.GetValue(dialog))
                                           For Each button In dialog.Controls.OfType(Of Button)
                                               ' Ampersands mark access keys in captions, so "&OK"
                                               ' matches DialogResult.OK.
                                               If button.Text.Replace("&", "") = results(answered).ToString Then button.PerformClick()
                                           Next
                                           answered += 1
                                           ' One window per tick, so stacked windows are answered
                                           ' in the order they open.
                                           Exit For
                                       End If
                                   Next
                               End Sub
        answering.Start()
        ' The list fills in as later ticks run, so callers read it only after the actions that
        ' raise the windows.
        Return texts
    End Function

    Private Shared Sub Wait(done As Func(Of Boolean))
        ' Gives up after five seconds without failing; the asserts that follow report the outcome.
        Dim deadline = Now.AddSeconds(5)
        Do Until done() OrElse Now > deadline
            ' DoEvents lets the form's timer and the answering timer tick on this thread while it
            ' waits.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
    End Sub

    ' Stops the test's timer and the form's clock, so that neither acts in a later test.
    Public Sub Dispose() Implements IDisposable.Dispose
        answering.Stop()
        form.Timer1.Stop()
        form.Dispose()
    End Sub

    <Fact>
    Sub StartShowsTheWindowAndLoadRunsToItsEnd()
        ' A No is queued so that any confirmation raised while loading would be answered and
        ' recorded; the empty list shows none appeared.
        Dim texts = Answer(DialogResult.No)
        form.Show()
        Application.DoEvents()
        Assert.Empty(texts)
        Assert.True(form.Visible)
        Assert.Equal(Color.Aquamarine, form.Button1.BackColor)
        ' For a 600-pixel form and a 100-pixel button, Left is 300 - 50 = 250; CInt rounds a half
        ' pixel to even.
        Assert.Equal(CInt(form.Width / 2 - form.Button1.Width / 2), form.Button1.Left)
    End Sub

    <Fact>
    Sub DownloadSavesTheSampleVideoIntoTheFolderPicked()
        form.Show()
        form.FolderBrowserDialog1.SelectedPath = root
        ' Four answers: the folder dialog and the result box for each of the two clicks; only
        ' message boxes add texts.
        Dim texts = Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK, DialogResult.OK)
        form.Button1.PerformClick()
        ' Relies on the url box starting with the 78nyMHLONqo video, whose bytes 1, 2, 3 the
        ' server returns.
        Assert.Equal({1, 2, 3}, File.ReadAllBytes(root + "/Sample video.mp4"))
        Assert.Equal({"Download of Sample video.mp4 completed!"}, texts)
        ' No folder named unknown exists, so the server answers 404 and the download fails.
        form.urlTextBox.Text = "https://www.youtube.com/watch?v=unknown"
        form.Button1.PerformClick()
        Assert.StartsWith("Download failed: ", texts(1))
        Assert.True(form.Button1.Enabled AndAlso Not form.msgTextBox.Visible)
    End Sub

    <Fact>
    Sub CancelledFolderLeavesTheButtonUsable()
        form.Show()
        Answer(DialogResult.Cancel)
        form.Button1.PerformClick()
        Assert.True(form.Button1.Enabled)
    End Sub

    <Fact>
    Sub BlockedVideoWritesNothingAndTheButtonIsUsableAgain()
        form.Show()
        form.urlTextBox.Text = "https://www.youtube.com/watch?v=locked"
        form.FolderBrowserDialog1.SelectedPath = root
        ' One answer for the folder dialog, one for the blocked-video message.
        Dim texts = Answer(DialogResult.OK, DialogResult.OK)
        form.DownloadToolStripMenuItem1.PerformClick()
        Assert.Equal({"YouTube has blocked downloading this video. Please try another video."}, texts)
        Assert.False(File.Exists(root + "/Locked.webm"))
        Assert.True(form.Button1.Enabled)
    End Sub

    <Fact>
    Sub DownloadMenuRefusesWhileADownloadIsInProgress()
        form.Show()
        form.Button1.Enabled = False
        Dim texts = Answer(DialogResult.OK)
        form.DownloadToolStripMenuItem1.PerformClick()
        Assert.Equal({"Download already in progress!"}, texts)
    End Sub

    <Fact>
    Sub OncePaidTheUrlIsEditableFrom10SecondsAndChecked()
        form.Show()
        form.paidbox.Checked = True
        form.txtTime.Text = "9"
        ' Timer1 is expected to stop itself once the count reaches 10.
        Wait(Function() Not form.Timer1.Enabled)
        Assert.False(form.urlTextBox.ReadOnly)
        Dim texts = Answer(DialogResult.OK, DialogResult.OK)
        form.urlTextBox.Text = ""
        form.Button1.PerformClick()
        ' The id is valid but the scheme is not, so only the http prefix check can fail.
        form.urlTextBox.Text = "ftp://www.youtube.com/watch?v=78nyMHLONqo"
        form.Button1.PerformClick()
        Assert.Equal({"Url is empty!", "Url should begin with http!"}, texts)
    End Sub

    <Fact>
    Sub UnpaidStoredAccountIsRefusedAt5Seconds()
        ' Written to the same value the unlock window saves to.
        Microsoft.Win32.Registry.CurrentUser.CreateSubKey("SOFTWARE\\Ixravo YouTube Downloader\\Username").SetValue("rtrwbhywqadxz", "nobody")
        form.Show()
        Dim texts = Answer(DialogResult.OK)
        form.txtTime.Text = "4"
        Wait(Function() texts.Count = 1)
        Assert.Equal({"No account found. One download only available"}, texts)
        Assert.True(form.urlTextBox.ReadOnly)
    End Sub

    <Fact>
    Sub ExitAnsweredNoKeepsTheWindow()
        form.Show()
        Dim texts = Answer(DialogResult.No, DialogResult.No)
        form.ExitToolStripMenuItem.PerformClick()
        ' Both the menu item and closing the window ask for confirmation; answering No to each
        ' keeps the form open.
        form.Close()
        Assert.Equal({"Are you sure you want to exit?", "Are you sure you want to exit?"}, texts)
        Assert.True(form.Visible)
    End Sub

    <Fact>
    Sub HelpOpensZhelp()
        form.Show()
        form.HelpToolStripMenuItem1.PerformClick()
        Assert.Equal(1, Application.OpenForms.OfType(Of zhelp).Count)
    End Sub

    <Fact>
    Sub AboutOpensAboutBox1()
        form.Show()
        form.AboutToolStripMenuItem.PerformClick()
        Assert.Equal(1, Application.OpenForms.OfType(Of AboutBox1).Count)
    End Sub

    <Fact>
    Sub UnlockStoresTheNameThatCheckforuserReads()
        form.Show()
        form.UnlockToolStripMenuItem.PerformClick()
        Dim unlock = Application.OpenForms.OfType(Of Secure1).Single
        Dim texts = Answer(DialogResult.OK, DialogResult.OK, DialogResult.OK)
        ' The first click finds the name empty; the second saves "someone" and closes the unlock
        ' window.
        unlock.unlockButton.PerformClick()
        unlock.accountTextBox.Text = "someone"
        unlock.unlockButton.PerformClick()
        form.checkforuser()
        ' checkforuser shows the stored name with ".txt" appended.
        Assert.Equal("someone.txt", form.localregval.Text)
        Assert.Equal("Account name is empty!", texts(0))
    End Sub
End Class
