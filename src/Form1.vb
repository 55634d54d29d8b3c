Imports System.IO
Imports System.Security.AccessControl
Imports VideoLibrary
Imports Microsoft.Win32
Imports System.Net

''' <summary>
''' Downloads a YouTube video from a URL the user types into a folder they pick, and gates that URL
''' box on an account check driven by a counter. On load the form picks a "32" or "64" label from
''' the startup path, and that label later chooses the install folder used for widening folder
''' permissions and for saving the fetched account file. Timer1 adds one to txtTime on each tick.
''' Its TextChanged handler runs the registry lookup at count 5, which on success downloads a file
''' and ticks paidbox. From count 10, a ticked paidbox clears urlTextBox's ReadOnly flag and stops
''' the timer.
''' </summary>
Public Class Form1
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Button1.BackColor = Color.Aquamarine
        Button1.ForeColor = Color.ForestGreen

        ' wndwtest must run first, because setpermissions reads wnvrsn.Text to choose its folder.
        wndwtest()
        Try
            setpermissions()
        Catch ex As Exception ' no administrator rights, installed elsewhere, or no Windows ACLs (Mono): the form loads all the same
        End Try


        ' Centres the controls horizontally: with a form width of 400 and a box width of 200, Left
        ' becomes 100.
        urlTextBox.Left = (Me.Width / 2) - (urlTextBox.Width / 2)
        Button1.Left = (Me.Width / 2) - (Button1.Width / 2)
    End Sub
    Sub wndwtest()
        ' The Boolean from Contains is turned into "True" or "False" and converted back for the
        ' If, so a startup path containing "x86" gives "64".
        If Application.StartupPath.ToString.ToString.Contains("x86").ToString Then
            wnvrsn.Text = "64".ToString
        Else
            wnvrsn.Text = "32".ToString
        End If

    End Sub
    Sub setpermissions()
        Dim patho As String = "C:\Program Files\Ixravo YouTube Downloader"
        If wnvrsn.Text.ToString = "64".ToString Then
            patho = "C:\Program Files (x86)\Ixravo YouTube Downloader"
        End If
        Dim DirectoryInfo As New IO.DirectoryInfo(patho.ToString)
        Dim DirectorySecurity As New DirectorySecurity(patho, AccessControlSections.All)

        ' Grants the Users group full control, inherited by subfolders and files, so that
        ' remotelookup can later write into this folder; a missing folder or missing rights throws
        ' to the Catch in Form1_Load.
        Dim FileSystemAccessRule1 As New FileSystemAccessRule("Users", FileSystemRights.FullControl, InheritanceFlags.ContainerInherit Or InheritanceFlags.ObjectInherit, PropagationFlags.None, AccessControlType.Allow)
        DirectorySecurity.AddAccessRule(FileSystemAccessRule1)
        DirectoryInfo.SetAccessControl(DirectorySecurity)

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' The disabled button marks a download in progress; every exit path below re-enables it,
        ' and DownloadToolStripMenuItem1_Click reads the flag.
        Button1.Enabled = False

        If urlTextBox.Text = "" Then
            Button1.Enabled = True
            MsgBox("Url is empty!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not Strings.Left(urlTextBox.Text, 4) = "http" Then
            Button1.Enabled = True
            MsgBox("Url should begin with http!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            msgTextBox.Visible = True
            ' From here on, any runtime error jumps to DownloadFailed, which restores the controls
            ' and shows Err.Description.
            On Error GoTo DownloadFailed
            Dim video As YouTubeVideo = YouTube.Default.GetVideo(urlTextBox.Text)
            If video.IsEncrypted Then
                MsgBox("YouTube has blocked downloading this video. Please try another video.")
                msgTextBox.Visible = False
                Button1.Enabled = True
                Exit Sub
            End If
            Dim savepath As String = ""
            ' Ensures exactly one trailing backslash: "C:\" stays as it is, and "D:\Videos"
            ' becomes "D:\Videos\".
            If Strings.Right(FolderBrowserDialog1.SelectedPath, 1) = "\" Then
                savepath = FolderBrowserDialog1.SelectedPath
            Else
                savepath = FolderBrowserDialog1.SelectedPath + "\"
            End If
            ' The whole video is held in memory as one byte array before writing, and a file with
            ' the same name is overwritten.
            IO.File.WriteAllBytes(savepath + video.FullName, video.GetBytes())
            msgTextBox.Visible = False
            Button1.Enabled = True
            MsgBox("Download of " + video.FullName + " completed!", MsgBoxStyle.Exclamation)

        Else
            Button1.Enabled = True
        End If
        ' Keeps the successful and cancelled paths from falling into the DownloadFailed handler.
        Exit Sub
DownloadFailed:
        msgTextBox.Visible = False
        Button1.Enabled = True
        MsgBox("Download failed: " + Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' CInt throws if txtTime does not hold a number, and this handler has no error handling.
        Dim secnds As Integer = CInt(txtTime.Text)
        secnds = secnds + 1
        ' Assigning Text raises txtTime_TextChanged, so each tick drives the checks there.
        txtTime.Text = secnds
    End Sub

    Private Sub txtTime_TextChanged(sender As Object, e As EventArgs) Handles txtTime.TextChanged

        Dim timervalue As Integer = CInt(txtTime.Text)
        Dim hldrurlsrt As String = "http://www.vendor.example/product.html"
        ' The count equals 5 only once per timer run, so the registry lookup runs once.
        If timervalue = 5 Then
            checkforuser()
        End If

        ' Once paidbox is ticked and the count reaches 10, stopping the timer ends the counting.
        If timervalue >= 10 And paidbox.CheckState = CheckState.Checked Then
            urlTextBox.ReadOnly = False
            Timer1.Stop()
            Timer1.Enabled = False
        End If

        ' Opens the product page in the default browser at exactly count 620, and only while
        ' paidbox is unticked.
        If timervalue = 620 And paidbox.CheckState = CheckState.Unchecked Then
            System.Diagnostics.Process.Start(hldrurlsrt)
        End If

    End Sub
    Sub checkforuser()
        Dim regpath As RegistryKey
        regpath = Registry.CurrentUser.OpenSubKey("SOFTWARE\\Ixravo YouTube Downloader\\Username", False)
        If Not regpath Is Nothing Then
            ' A missing value falls back to 0, giving "0", which the checks below skip;
            ' remotelookup reads the name plus ".txt" from localregval.
            Dim locregval As String = regpath.GetValue("rtrwbhywqadxz", 0).ToString
            regpath.Close()
            Dim regvalfuzzy As String = locregval.ToString + ".txt"
            localregval.Text = ""
            localregval.Text = regvalfuzzy
            If locregval <> "" Then
                If locregval <> "0" Then
                    remotelookup()
                End If
            End If
        End If
    End Sub

    Sub remotelookup()
        Dim firsthalf As String = "http://www.vendor.example/".ToString
        On Error GoTo ErrorHandler
        Dim strHTML As String
        strHTML = localregval.Text
        ' For a registry value of "abc", the request goes to the base address followed by
        ' "abc.txt", and the file is saved under the same name.
        Dim fuzzer As String = firsthalf.ToString + strHTML.ToString
        Dim saverpath As String = "C:\Program Files\Ixravo YouTube Downloader\" + strHTML.ToString
        If wnvrsn.Text = "64".ToString Then
            saverpath = "C:\Program Files (x86)\Ixravo YouTube Downloader\" + strHTML.ToString
        End If

        ' Any failure, such as a missing file or no network, jumps to ErrorHandler, which reports
        ' no account and leaves paidbox unticked.
        Dim fstrm As Stream = CType(CType(WebRequest.Create(fuzzer), HttpWebRequest).GetResponse(), HttpWebResponse).GetResponseStream()

        ' An upper bound of 100000 makes 100001 bytes; any response beyond that is not read.
        Dim arrbytData(100000) As Byte
        Dim i As Integer = arrbytData.Length

        Dim intBytesRead As Integer = 0
        ' Read may return fewer bytes than asked, so the loop moves the offset forward and shrinks
        ' the remaining count until the buffer is full or Read returns 0 at the end of the stream.
        While i > 0
            Dim intBytesToRead As Integer = i
            Dim intBytesJustRead As Integer = fstrm.Read(arrbytData, intBytesRead, intBytesToRead)

            If intBytesJustRead = 0 Then
                Exit While
            End If
            intBytesRead += intBytesJustRead
            i -= intBytesJustRead
        End While

        Dim file__1 As New FileStream(saverpath.ToString, FileMode.OpenOrCreate, FileAccess.Write)
        file__1.Write(arrbytData, 0, intBytesRead)

        fstrm.Close()
        file__1.Close()
        ' Ticking paidbox is what lets txtTime_TextChanged make the URL box editable at count 10.
        Me.paidbox.CheckState = CheckState.Checked
        Exit Sub
ErrorHandler:
        MsgBox("No account found. One download only available")
        Err.Clear()
    End Sub

    Private Sub HelpToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles HelpToolStripMenuItem1.Click
        Dim subhelpform As zhelp = New zhelp
        subhelpform.Show()
    End Sub

    Private Sub OrderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OrderToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.vendor.example/product.html")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim abtfrm As AboutBox1 = New AboutBox1
        abtfrm.Show()
    End Sub

    Private Sub UnlockToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UnlockToolStripMenuItem.Click
        Dim sfrm As Secure1 = New Secure1
        sfrm.Show()
    End Sub

    Private Sub DownloadToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles DownloadToolStripMenuItem1.Click
        If Button1.Enabled = False Then
            MsgBox("Download already in progress!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A visible msgTextBox also marks a download underway; PerformClick runs Button1_Click
        ' with its own checks.
        If msgTextBox.Visible = False Then
            If Button1.Enabled = True Then
                Button1.PerformClick()
            End If
        End If
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        Dim msg As String, title As String, style As MsgBoxStyle, response As MsgBoxResult
        msg = "Are you sure you want to exit?"    ' Define message.
        style = MsgBoxStyle.YesNo
        title = "Exit Now?"    ' Define title.

        response = MsgBox(msg, style, title)
        ' End terminates the process at once without raising FormClosing, so the user is not asked
        ' twice.
        If response = MsgBoxResult.Yes Then   ' User chose Yes.
            End
        End If
    End Sub
    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Dim msg As String, title As String, style As MsgBoxStyle, response As MsgBoxResult
        msg = "Are you sure you want to exit?"    ' Define message.
        style = MsgBoxStyle.YesNo
        title = "Exit Now?"    ' Define title.

        response = MsgBox(msg, style, title)
        If response = MsgBoxResult.Yes Then   ' User chose Yes.
            End
        End If
        ' Answering No cancels the close and keeps the form open; Yes has already ended the
        ' process.
        If response = MsgBoxResult.No Then
            e.Cancel = True
        End If
    End Sub

End Class
