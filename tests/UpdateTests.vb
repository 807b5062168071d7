''' <summary>
''' Drives a whole update run against a local HTTP server. Serve answers requests from the temp
''' folder `served` on a background thread, Publish writes update.xml there from entries built by
''' Entry, and ClickUpdate presses the update button and pumps messages until a button is enabled
''' again. Each test prepares files beside the program, publishes entries, opens the window through
''' FormTests.OpenForm and then checks the installed files, the status label and whether
''' temp_download is gone. xUnit builds a new instance per test, so the constructor and Dispose
''' bracket each test: cross-thread checks are switched on and the listener is released so the next
''' test can bind port 8766 again.
''' </summary>
Public Class UpdateTests
    Implements IDisposable

    Private basefolder As String = Application.StartupPath
    ''' <summary>
    ''' The tests expect the form to download into this folder and to delete it once the run ends.
    ''' </summary>
    Private tempfolder As String = Path.Combine(Application.StartupPath, "temp_download")
    ''' <summary>
    ''' This folder is never emptied, so files served in earlier tests stay available.
    ''' </summary>
    Private served As String = Path.Combine(Path.GetTempPath(), "liveupdate_served")
    ''' <summary>
    ''' Stays Nothing until Serve runs, which FailuresAreReported relies on to make its first
    ''' connection fail.
    ''' </summary>
    Private listener As HttpListener

    Public Sub New()
        Directory.CreateDirectory(served)
        ' This setting is shared by the whole process, so with it on, any touch of a control from
        ' a worker thread throws InvalidOperationException; Dispose turns it off again.
        Control.CheckForIllegalCrossThreadCalls = True
    End Sub

    ' Serves the folder `served` on 127.0.0.1:8766 as the update server does; 404 for what it lacks.
    Private Sub Serve()
        listener = New HttpListener
        listener.Prefixes.Add("http://127.0.0.1:8766/")
        ' Start fails if the port is still held, so the previous test's listener must already have
        ' been closed in Dispose.
        listener.Start()
        Dim server As New Threading.Thread(
            Sub()
                Try
                    While True
                        ' GetContext blocks until a request arrives; once Dispose closes the
                        ' listener it throws, and the empty Catch lets the thread end.
                        Dim ctx As HttpListenerContext = listener.GetContext()
                        Dim f As String = Path.Combine(served, ctx.Request.Url.AbsolutePath.TrimStart("/"c))
                        If File.Exists(f) Then
                            Dim bytes() As Byte = File.ReadAllBytes(f)
                            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
                        Else
                            ctx.Response.StatusCode = 404
                        End If
                        ctx.Response.Close()
                    End While
                Catch ex As Exception
                End Try
            End Sub)
        ' A background thread cannot keep the test process alive if the loop never ends.
        server.IsBackground = True
        server.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Tests that never call Serve leave listener as Nothing.
        If listener IsNot Nothing Then listener.Close()
        Control.CheckForIllegalCrossThreadCalls = False
    End Sub

    ' Puts update.xml with these <file> entries on the server.
    Private Sub Publish(ByVal ParamArray entries() As String)
        ' Each call replaces update.xml; with no entries it writes <update></update>.
        File.WriteAllText(Path.Combine(served, "update.xml"), "<update>" & String.Join("", entries) & "</update>")
    End Sub

    ' Puts a file on the server under `name` and gives its <file> entry.
    Private Function Entry(ByVal name As String, ByVal filename As String, ByVal target As String, ByVal version As String, ByVal lastmodifydate As String, ByVal content As String) As String
        ' filelength is content.Length, the character count, which equals the byte count for this
        ' ASCII content: "new tool" gives 8.
        File.WriteAllText(Path.Combine(served, name), content)
        Return "<file><filename>" & filename & "</filename><target>" & target & "</target><version>" & version & "</version>" &
            "<lastmodifydate>" & lastmodifydate & "</lastmodifydate><filelength>" & content.Length & "</filelength>" &
            "<downurl>http://127.0.0.1:8766/" & name & "</downurl></file>"
    End Function

    ' Clicks 开始升级 and waits until 开始升级 or 关闭 is enabled again.
    Private Sub ClickUpdate(ByVal frm As update)
        frm.btnupdate.PerformClick()
        ' After 60 seconds it returns anyway, and the caller's asserts then fail on the unfinished
        ' state.
        Dim until As Date = Now.AddSeconds(60)
        Do
            ' The test runs on the UI thread, so DoEvents lets the form's own queued work proceed
            ' while it waits.
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop Until frm.btnupdate.Enabled OrElse frm.btnclose.Enabled OrElse Now > until
    End Sub

    <Fact>
    Public Sub UpToDateFilesAreDropped()
        ' same.exe is a copy of LiveUpdate.exe, so its local version equals the published one and
        ' it must not be fetched; dated.txt has no version and a 2000-01-01 date older than the
        ' local file, so it stays local.
        Dim version As String = FileVersionInfo.GetVersionInfo(Path.Combine(basefolder, "LiveUpdate.exe")).FileVersion
        File.Copy(Path.Combine(basefolder, "LiveUpdate.exe"), Path.Combine(basefolder, "same.exe"), True)
        File.WriteAllText(Path.Combine(basefolder, "dated.txt"), "local")
        Publish(Entry("same.exe", "same.exe", "\same.exe", version, "2000-01-01", "served"),
                Entry("dated.txt", "dated.txt", "\dated.txt", "", "2000-01-01", "served"))
        Serve()
        Dim frm As update = FormTests.OpenForm("programe=lunone")
        ClickUpdate(frm)
        Assert.Equal("您目前的版本已经是最新版...", frm.lbl.Text)
        Assert.Equal("local", File.ReadAllText(Path.Combine(basefolder, "dated.txt")))
        Assert.False(Directory.Exists(tempfolder))
        frm.Close()
    End Sub

    <Fact>
    Public Sub NewerFilesAreInstalled()
        File.Copy(Path.Combine(basefolder, "LiveUpdate.exe"), Path.Combine(basefolder, "tool.exe"), True)
        File.WriteAllText(Path.Combine(basefolder, "old.txt"), "local")
        File.Delete(Path.Combine(basefolder, "missing.txt"))
        Publish(Entry("tool.exe", "tool.exe", "\tool.exe", "9.9.9.9", "2000-01-01", "new tool"),
                Entry("old.txt", "old.txt", "\old.txt", "", "2100-01-01", "new text"),
                Entry("missing.txt", "missing.txt", "\missing.txt", "", "2000-01-01", "new file"))
        Directory.CreateDirectory(tempfolder)
        ' This leftover is longer than the new content, so reading exactly "new text" shows the
        ' old file was replaced whole, not partly overwritten.
        File.WriteAllText(Path.Combine(tempfolder, "old.txt"), "longer text of a failed run")
        ' A copy of sleep runs under the name given as programe; the final assert expects the
        ' update run to end it within 5 seconds.
        File.Copy("/bin/sleep", Path.Combine(basefolder, "lumain"), True)
        Dim main As Process = Process.Start(Path.Combine(basefolder, "lumain"), "60")
        Serve()
        Dim frm As update = FormTests.OpenForm("savetip=0" & vbLf & "clsfrm=0" & vbLf & "showmain=0" & vbLf & "programe=lumain")
        ClickUpdate(frm)
        Assert.Equal("new tool", File.ReadAllText(Path.Combine(basefolder, "tool.exe")))
        Assert.Equal("new text", File.ReadAllText(Path.Combine(basefolder, "old.txt")))
        Assert.Equal("new file", File.ReadAllText(Path.Combine(basefolder, "missing.txt")))
        Assert.Equal("下载进度(3/3)", frm.GroupBox1.Text)
        ' 24 is the sum of the three file lengths: 8 + 8 + 8.
        Assert.Equal(24, frm.Progressdownload.Value)
        Assert.False(Directory.Exists(tempfolder))
        Assert.True(main.WaitForExit(5000))
        frm.Close()
    End Sub

    <Fact>
    Public Sub PathsThatLeaveTheirFolderAreRefused()
        Serve()
        Dim frm As update = FormTests.OpenForm("programe=lunone")
        ' A filename climbing out with ..\..\ must fail the download, and so must a target doing
        ' the same in the next step.
        Publish(Entry("a.txt", "..\..\outside_a.txt", "\a.txt", "", "2100-01-01", "served"))
        ClickUpdate(frm)
        Assert.Equal("下载更新文件失败...", frm.lbl.Text)
        Publish(Entry("b.txt", "b.txt", "\..\outside_b.txt", "", "2100-01-01", "served"))
        ClickUpdate(frm)
        Assert.Equal("下载更新文件失败...", frm.lbl.Text)
        ' Path.Combine with ".." looks one folder above the program, where a refused path would
        ' have landed.
        Assert.False(File.Exists(Path.Combine(basefolder, "..", "outside_a.txt")))
        Assert.False(File.Exists(Path.Combine(basefolder, "..", "outside_b.txt")))
        frm.Close()
    End Sub

    <Fact>
    Public Sub FailuresAreReported()
        Dim frm As update = FormTests.OpenForm("programe=lunone")
        ' No listener is running yet, so the connection fails.
        ClickUpdate(frm)
        Assert.Equal("连接服务器失败...", frm.lbl.Text)
        ' After each failure the update button is enabled again, which lets the same window retry.
        Assert.True(frm.btnupdate.Enabled)
        Serve()
        File.WriteAllText(Path.Combine(served, "update.xml"), "not xml")
        ClickUpdate(frm)
        Assert.Equal("检查可更新版本失败...", frm.lbl.Text)
        Assert.True(frm.btnupdate.Enabled)
        Publish(Entry("gone.txt", "gone.txt", "\gone.txt", "", "2000-01-01", "served"))
        ' The entry stays listed but its file is gone, so the server answers 404.
        File.Delete(Path.Combine(served, "gone.txt"))
        ClickUpdate(frm)
        Assert.Equal("下载更新文件失败...", frm.lbl.Text)
        Assert.True(frm.btnupdate.Enabled)
        frm.Close()
        frm = FormTests.OpenForm("programe=lunone")
        ' The document parses, but its root is <info> rather than <update>.
        Publish("<info><version>1</version></info>")
        ClickUpdate(frm)
        Assert.Equal("升级失败,无法分析更新版本...", frm.lbl.Text)
        Assert.True(frm.btnupdate.Enabled)
        frm.Close()
    End Sub

End Class
