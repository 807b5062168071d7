''' <summary>
''' Tests the update window's startup and controls without needing an update server. OpenForm is the
''' shared entry point, also used by UpdateTests: it rewrites update.ini beside the program with the
''' server address and the caller's [updatecfg] keys, then shows a new window and pumps messages.
''' The tests read the title and check boxes as loaded from that file, toggle boxes and reread the
''' file, and drive the close button and tray menu. They also put a fake xdg-open first on PATH to
''' catch the home-page address, and call cdbnull directly.
''' </summary>
Public Class FormTests

    ''' <summary>
    ''' Every OpenForm call overwrites this one file, so its content is always what the latest test
    ''' wrote.
    ''' </summary>
    Private Shared inipath As String = Path.Combine(Application.StartupPath, "update.ini")

    ' Writes update.ini beside the program, its server on 127.0.0.1:8766, then opens the window as the program does.
    Friend Shared Function OpenForm(ByVal cfg As String) As update
        ' The whole file is replaced, so no key from an earlier test survives; cfg goes in raw
        ' under [updatecfg], one key=value per vbLf-separated line.
        File.WriteAllText(inipath, "[serverpath]" & vbLf & "address=http://127.0.0.1:8766/" & vbLf & "[updatecfg]" & vbLf & cfg & vbLf)
        Dim frm As New update
        frm.Show()
        ' Pumps the messages Show queued, so the window has finished showing before the caller
        ' inspects it.
        Application.DoEvents()
        Return frm
    End Function

    <Fact>
    Public Sub ShowsProgramNameAndSavedOptions()
        Dim frm As update = OpenForm("savetip=1" & vbLf & "clsfrm=0" & vbLf & "showmain=1" & vbLf & "programe=Sample")
        Assert.Equal("在线升级 - Sample", frm.Text)
        ' The boxes map in order to savetip, clsfrm and showmain: 1 gives a checked box and 0 an
        ' unchecked one.
        Assert.True(frm.CheckEdit1.Checked)
        Assert.False(frm.CheckEdit2.Checked)
        Assert.True(frm.CheckEdit3.Checked)
        frm.Close()
    End Sub

    <Fact>
    Public Sub TickingABoxSavesIt()
        Dim frm As update = OpenForm("savetip=0" & vbLf & "clsfrm=0" & vbLf & "showmain=0" & vbLf & "programe=Sample")
        Dim boxes() As CheckBox = {frm.CheckEdit1, frm.CheckEdit2, frm.CheckEdit3}
        Dim keys() As String = {"savetip", "clsfrm", "showmain"}
        For i As Integer = 0 To 2
            boxes(i).Checked = True
            ' Contains needs a line exactly equal to key=value, so the ini must be written before
            ' Checked returns; unchecking next proves that both values are written, not only the
            ' first.
            Assert.Contains(keys(i) & "=1", File.ReadAllLines(inipath))
            boxes(i).Checked = False
            Assert.Contains(keys(i) & "=0", File.ReadAllLines(inipath))
        Next
        frm.Close()
    End Sub

    <Fact>
    Public Sub TrayExitFollowsCloseAndClosesTheWindow()
        Dim frm As update = OpenForm("programe=Sample")
        frm.btnclose.Enabled = False
        ' The tray exit item must follow btnclose's Enabled both ways.
        Assert.False(frm.MenuItem3.Enabled)
        frm.btnclose.Enabled = True
        Assert.True(frm.MenuItem3.Enabled)
        ' Closing a shown modeless form disposes it, which is what IsDisposed checks after the
        ' pumped messages.
        frm.MenuItem3.PerformClick()
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub CloseButtonClosesTheWindow()
        Dim frm As update = OpenForm("programe=Sample")
        frm.btnclose.PerformClick()
        Application.DoEvents()
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub HomePageLinkOpensTheAddress()
        ' A stand-in xdg-open, first on PATH, writes down the address it is handed.
        Dim bin As String = Path.Combine(Path.GetTempPath(), "liveupdate_bin")
        Dim opened As String = Path.Combine(bin, "opened")
        Directory.CreateDirectory(bin)
        File.Delete(opened)
        ' The script writes its first argument, the address, to the file `opened`.
        File.WriteAllText(Path.Combine(bin, "xdg-open"), "#!/bin/sh" & vbLf & "echo ""$1"" > " & opened & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(bin, "xdg-open")).WaitForExit()
        ' This changes PATH for the rest of the test process and every child it starts, so this
        ' xdg-open is found before the system one.
        Environment.SetEnvironmentVariable("PATH", bin & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim frm As update = OpenForm("programe=Sample")
        ' LinkLabel has no public click method, so its protected OnLinkClicked is invoked through
        ' reflection with the first link, raising LinkClicked as a user click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm.LinkLabel1, {New LinkLabelLinkClickedEventArgs(frm.LinkLabel1.Links(0))})
        ' xdg-open runs as a separate process, so the file is polled for up to 10 seconds; if it
        ' never appears, ReadAllText throws and the test fails.
        Dim until As Date = Now.AddSeconds(10)
        While Not File.Exists(opened) AndAlso Now < until
            Threading.Thread.Sleep(50)
        End While
        ' The ini written by OpenForm holds no home-page address, so this one comes from the form
        ' itself.
        Assert.Equal("http://www.sample-home.example", File.ReadAllText(opened).Trim)
        Assert.False(frm.IsDisposed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CdbnullEmptiesDBNullAndDoublesQuotes()
        Dim frm As update = OpenForm("programe=Sample")
        ' DBNull gives an empty string, and each single quote is doubled: it's becomes it''s.
        Assert.Equal("", frm.cdbnull(DBNull.Value))
        Assert.Equal("it''s", frm.cdbnull("it's"))
        frm.Close()
    End Sub

End Class
