Imports System.Net
Imports System.IO

''' <summary>
''' A single-window updater: it reads settings from update.ini, downloads an update.xml manifest,
''' and keeps only the files that differ from the installed ones. It downloads those into a temp
''' folder, stops the running program, copies the files over it, and can restart it. Each of the
''' eight picture boxes switches from the ready image to the down image as its step starts.
''' </summary>
Public Class update

    Public Sub New()
        MyBase.New()

        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Used only by connectsvr to fetch the manifest; each file download uses its own WebClient.
    ''' </summary>
    Private mywebclient As New System.Net.WebClient
    Private bytenum As Long
    Private threaddown As Threading.Thread
    Private threadchk As Threading.Thread
    Private mybyte() As Byte
    Private zipsize As Long
    ''' <summary>
    ''' Scripting FileSystemObject from the COM scripting runtime, used for folder checks, file
    ''' timestamps and recursive deletion.
    ''' </summary>
    Private fso As Scripting.FileSystemObject = New Scripting.FileSystemObjectClass
    Private fl As Scripting.File
    Private ready As String = Path.Combine(Application.StartupPath, "images", "read.png")
    Private down As String = Path.Combine(Application.StartupPath, "images", "down.png")
    ''' <summary>
    ''' Holds the updatecfg section (the three checkbox flags and the program name) and the
    ''' serverpath section (the server base address).
    ''' </summary>
    Private inipath As String = Application.StartupPath & "\update.ini"
    ''' <summary>
    ''' Manifest and downloaded files are staged here; deltmpfiles removes the whole folder
    ''' afterwards.
    ''' </summary>
    Private tempfolder As String = Application.StartupPath & "\temp_download"
    ''' <summary>
    ''' Base URL taken from the ini; update.xml is appended with no separator, so the stored value
    ''' must end with one.
    ''' </summary>
    Private address As String
    ''' <summary>
    ''' Filled from update.xml; the "file" table gives, per file, the columns target, version,
    ''' lastmodifydate, filelength, downurl and filename.
    ''' </summary>
    Private updatedataset As New DataSet
    Private curversion As String
    ''' <summary>
    ''' Sum of filelength over files that need downloading; it sets the overall progress bar's
    ''' maximum.
    ''' </summary>
    Private alldownloadbyte As Long = 0
    Private runthread As Threading.Thread

    Private Const MF_BYPOSITION As Integer = &H400
    Private Const MF_DISABLED As Integer = &H2

    Private ProgramName As String



    ''' <summary>
    ''' Reads one INI value through GetPrivateProfileString into a buffer of 1024 NULs and keeps the
    ''' text before the first NUL. For example, a value of 1 fills the buffer as "1", NUL, NUL…, so
    ''' Left(retVal, 2 - 1) gives "1". A missing file shows an error box and returns an empty
    ''' string, as does a missing key.
    ''' </summary>
    Private Function GetKeyVal(ByVal FileName As String, ByVal Section As String, ByVal Key As String)

        Dim retVal As String, worked As Short
        If Dir(FileName) = "" Then
            MsgBox("没有找到文件 " & FileName & vbLf & "系统可能出现错误，按下确认键系统将会进行自我修复", MsgBoxStyle.Critical, "文件丢失")
            Return ""
        End If
        retVal = New String(Chr(0), 1024)
        worked = GetPrivateProfileString(Section, Key, "", retVal, Len(retVal), FileName)
        If worked = 0 Then
            GetKeyVal = ""
        Else
            GetKeyVal = Strings.Left(retVal, InStr(retVal, Chr(0)) - 1)
        End If


    End Function


    ''' <summary>
    ''' Returns 1 whatever WritePrivateProfileString reports.
    ''' </summary>
    Public Function AddToINI(ByVal FileName As String, ByVal Section As String, ByVal Key As String, ByVal KeyValue As String) As Short

        WritePrivateProfileString(Section, Key, KeyValue, FileName)
        AddToINI = 1
    End Function

    ''' <summary>
    ''' Called once from the Load handler, so the window cannot be closed from its title bar.
    ''' </summary>
    Private Sub DisableX(ByRef Frm As Form)
        Dim lHmenu As Integer
        Dim cItems As Integer


        'Get the handle of the system menu
        lHmenu = GetSystemMenu(Frm.Handle.ToInt32, 0)

        'Count the number of items now in the system menu
        cItems = GetMenuItemCount(lHmenu)

        'Because the position is zero-based and we want
        'to remove the last item, we need the subtraction of 1
        RemoveMenu(lHmenu, cItems - 1, MF_DISABLED Or MF_BYPOSITION)
        'Update the Close button in the title bar
        DrawMenuBar(Frm.Handle.ToInt32)
    End Sub
    ''' <summary>
    ''' Returns an empty string for DBNull; otherwise it doubles single quotes, so it's becomes
    ''' it''s. chkupdatemethod only uses it to test whether a version is present.
    ''' </summary>
    Public Overridable Function cdbnull(ByVal word)
        If word Is DBNull.Value Then
            Return ""
        Else
            word = Replace(word, "'", "''")
            Return word
        End If
    End Function

    ''' <summary>
    ''' Compares ProcessName, which has no .exe suffix, exactly. A process that cannot be read or
    ''' killed is skipped, so the loop still reaches the rest.
    ''' </summary>
    Public Sub killprocess(ByVal processname As String)
        Dim plist As System.Diagnostics.Process()

        Dim i As Integer
        plist = System.Diagnostics.Process.GetProcesses()
        For i = 0 To plist.Length - 1
            Try
                If plist(i).ProcessName = processname Then
                    plist(i).Kill()
                End If
            Catch ex As Exception

            End Try
        Next

    End Sub

    ''' <summary>
    ''' Order matters: the icons are reset before any step, and the address and checkbox settings
    ''' are loaded before the user can press update.
    ''' </summary>
    Private Sub update_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.DisableX(Me)
        reset()
        getaddress()
        getcfg()
    End Sub

    ''' <summary>
    ''' Setting Checked here raises the CheckedChanged handlers, which write the same value back to
    ''' the ini. ProgramName is used later both to kill the program and to restart it.
    ''' </summary>
    Private Sub getcfg()
        Try

            If GetKeyVal(inipath, "updatecfg", "savetip") = "1" Then
                CheckEdit1.Checked = True
            End If
            If GetKeyVal(inipath, "updatecfg", "clsfrm") = "1" Then
                CheckEdit2.Checked = True
            End If
            If GetKeyVal(inipath, "updatecfg", "showmain") = "1" Then
                CheckEdit3.Checked = True
            End If
            ProgramName = GetKeyVal(inipath, "updatecfg", "programe")
            Me.Text = Me.Text & " - " & ProgramName
        Catch ex As Exception
            Me.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Marks all eight steps as not started; each later step swaps one box to the down image.
    ''' </summary>
    Private Sub reset()
        PictureBox1.Image = Image.FromFile(ready)
        PictureBox2.Image = Image.FromFile(ready)
        PictureBox3.Image = Image.FromFile(ready)
        PictureBox4.Image = Image.FromFile(ready)
        PictureBox5.Image = Image.FromFile(ready)
        PictureBox6.Image = Image.FromFile(ready)
        PictureBox7.Image = Image.FromFile(ready)
        PictureBox8.Image = Image.FromFile(ready)

    End Sub

    ''' <summary>
    ''' Re-enabling btnupdate doubles as the failure signal: downfiles checks btnupdate.Enabled
    ''' after each stage and stops when it is True again.
    ''' </summary>
    Private Sub resetbtn()
        btnupdate.Enabled = True
        btnclose.Enabled = True
    End Sub

    Private Sub chkexistfolder(ByVal foldername As String)

        If Not fso.FolderExists(foldername) Then
            fso.CreateFolder(foldername)
        End If

    End Sub

    Private Function chkexistfile(ByVal filename As String) As Boolean
        Return fso.FileExists(filename)
    End Function

    ''' <summary>
    ''' Resolves relpath under basefolder and throws unless the result stays inside it. With base
    ''' C:\app\temp_download and relpath \a.dll the result is C:\app\temp_download\a.dll, but
    ''' \..\x.dll resolves to C:\app\x.dll and throws. The appended separator stops a sibling such
    ''' as C:\app\temp_download2 from passing the prefix test.
    ''' </summary>
    Private Function inbasefolder(ByVal basefolder As String, ByVal relpath As String) As String
        Dim basefull As String = Path.GetFullPath(basefolder).TrimEnd(Path.DirectorySeparatorChar) & Path.DirectorySeparatorChar
        Dim full As String = Path.GetFullPath(basefolder & relpath)
        If Not full.StartsWith(basefull, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("路径不在目标文件夹内: " & relpath)
        End If
        Return full
    End Function

    ''' <summary>
    ''' Returns the file's FileVersion string, or Nothing when it cannot be read, which never equals
    ''' a manifest version.
    ''' </summary>
    Private Function getcurversion(ByVal filepath As String) As String
        Try
            curversion = Diagnostics.FileVersionInfo.GetVersionInfo(filepath).FileVersion.ToString
            Return curversion
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Sub getaddress()

        Try
            address = GetKeyVal(inipath, "serverpath", "address")
        Catch ex As Exception
            lbl.Text = "连接服务器失败..."
            resetbtn()
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so every UI change goes through Invoke. A failure re-enables the
    ''' buttons, which ends downfiles.
    ''' </summary>
    Private Sub connectsvr()

        Me.Invoke(New MethodInvoker(Sub() PictureBox1.Image = Image.FromFile(down)))
        Try
            If Not fso.FolderExists(tempfolder) Then
                fso.CreateFolder(tempfolder)
            End If

            mywebclient.DownloadFile(address + "update.xml", tempfolder + "\update.xml")
        Catch ex As Exception
            Me.Invoke(New MethodInvoker(Sub()
                                            lbl.Text = "连接服务器失败..."
                                            resetbtn()
                                        End Sub))
        End Try

    End Sub

    ''' <summary>
    ''' DTD processing is ignored and there is no resolver, so reading the manifest fetches nothing
    ''' external.
    ''' </summary>
    Private Sub getnewversion()
        PictureBox2.Image = Image.FromFile(down)
        Try
            Dim xmlsettings As New Xml.XmlReaderSettings
            xmlsettings.DtdProcessing = Xml.DtdProcessing.Ignore
            xmlsettings.XmlResolver = Nothing
            Using manifestreader As Xml.XmlReader = Xml.XmlReader.Create(tempfolder + "\update.xml", xmlsettings)
                updatedataset.ReadXml(manifestreader)
            End Using
            If updatedataset.Tables(0).Rows.Count <= 0 Or updatedataset Is Nothing Then
                lbl.Text = "检查可更新版本失败..."
                resetbtn()
            End If
        Catch ex As Exception
            lbl.Text = "检查可更新版本失败..."
            resetbtn()
        End Try

    End Sub

    ''' <summary>
    ''' The total is reset before the scan so that a second run does not add to the first.
    ''' </summary>
    Private Sub chkupdate()

        PictureBox3.Image = Image.FromFile(down)

        alldownloadbyte = 0

        chkupdatemethod()
        If Me.btnupdate.Enabled = True Then Exit Sub

        ' When no rows are left, nothing needs updating: the temp folder is removed and the
        ' buttons are re-enabled, which also stops downfiles.
        If updatedataset.Tables("file").Rows.Count = 0 Then
            deltmpfiles()
            lbl.Text = "您目前的版本已经是最新版..."
            resetbtn()
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' A row is deleted when the installed file has the same FileVersion as the manifest. Without a
    ''' version, it is deleted when the file's last-modified time is at or after lastmodifydate.
    ''' Every other row, including files not yet installed, adds its filelength to the total. After
    ''' each deletion the scan starts again from the first row.
    ''' </summary>
    Private Sub chkupdatemethod()
        Dim i As Integer

        Try
            For i = 0 To updatedataset.Tables(0).Rows.Count - 1

                If chkexistfile(Application.StartupPath & updatedataset.Tables("file").Rows(i)("target")) Then

                    If cdbnull(updatedataset.Tables("file").Rows(i)("version")) <> "" Then

                        If getcurversion(Application.StartupPath & updatedataset.Tables("file").Rows(i)("target")) = updatedataset.Tables("file").Rows(i)("version") Then

                            updatedataset.Tables("file").Rows(i).Delete()
                            chkupdatemethod()
                            Exit Sub
                        Else

                            alldownloadbyte = alldownloadbyte + updatedataset.Tables("file").Rows(i)("filelength")

                        End If

                    Else
                        fl = fso.GetFile(Application.StartupPath & updatedataset.Tables("file").Rows(i)("target"))
                        If fl.DateLastModified >= CDate(updatedataset.Tables("file").Rows(i)("lastmodifydate")) Then

                            updatedataset.Tables("file").Rows(i).Delete()
                            chkupdatemethod()
                            Exit Sub
                        Else

                            alldownloadbyte = alldownloadbyte + updatedataset.Tables("file").Rows(i)("filelength")

                        End If
                    End If


                Else
                    alldownloadbyte = alldownloadbyte + updatedataset.Tables("file").Rows(i)("filelength")

                End If


            Next
        Catch ex As Exception
            lbl.Text = "升级失败,无法分析更新版本..."
            resetbtn()
        End Try

    End Sub

    ''' <summary>
    ''' Worker-thread body started by btnupdate_Click. Manifest parsing and checking run on the UI
    ''' thread through Invoke, and a re-enabled btnupdate after any stage ends the run.
    ''' </summary>
    Private Sub downfiles()
        connectsvr()

        If btnupdate.Enabled = True Then Exit Sub
        Me.Invoke(New MethodInvoker(AddressOf getnewversion))

        If Me.btnupdate.Enabled = True Then Exit Sub
        Me.Invoke(New MethodInvoker(AddressOf chkupdate))
        If Me.btnupdate.Enabled = True Then Exit Sub

        Dim mywebclient1 As New System.Net.WebClient
        Dim mybyte As Byte()
        Dim zipsize As Long
        Dim myfilestream As System.IO.FileStream = Nothing
        Dim num As Integer
        Dim byteread As Integer
        Dim myhttpwebresponse As HttpWebResponse = Nothing
        Dim myhttpwebrequest As HttpWebRequest
        Dim bt As IO.Stream = Nothing
        Dim donow As Integer

        Me.Invoke(New MethodInvoker(Sub()
                                        PictureBox4.Image = Image.FromFile(down)
                                        Progressdownload.Value = 0
                                        Progressdownload.Maximum = alldownloadbyte
                                    End Sub))

        Try

            For num = 0 To updatedataset.Tables("file").Rows.Count - 1
                Me.Invoke(New MethodInvoker(Sub() GroupBox1.Text = "下载进度(" & (num + 1).ToString & "/" & updatedataset.Tables("file").Rows.Count & ")"))
                ' Both paths are checked before downloading; the target result is discarded, so
                ' this line only aborts on a manifest entry that points outside the application
                ' folder.
                Dim savepath As String = inbasefolder(tempfolder, "\" & updatedataset.Tables("file").Rows(num)("filename"))
                inbasefolder(Application.StartupPath, updatedataset.Tables("file").Rows(num)("target"))
                Me.Invoke(New MethodInvoker(Sub() ProgressCdownload.Value = 0))
                donow = 0
                ' The upper bound makes the array filelength+1 long, so a filelength of 1000 gives
                ' 1001 bytes.
                ReDim mybyte(CLng(updatedataset.Tables("file").Rows(num)("filelength")))
                myhttpwebrequest = HttpWebRequest.Create(updatedataset.Tables("file").Rows(num)("downurl"))
                myhttpwebresponse = myhttpwebrequest.GetResponse

                bt = mywebclient1.OpenRead(updatedataset.Tables("file").Rows(num)("downurl"))

                zipsize = mybyte.Length

                Me.Invoke(New MethodInvoker(Sub()
                                                ProgressCdownload.Maximum = CInt(zipsize)
                                                ProgressCdownload.Value = 0
                                            End Sub))
                ' The loop ends only when Read returns 0 at the end of the stream.
                While updatedataset.Tables("file").Rows(num)("filelength") > 0
                    ' The offset grows and the count shrinks by the same amount, so offset plus
                    ' count stays at the buffer length. After reading 400 of 1001 bytes, donow is
                    ' 400 and zipsize is 601.
                    byteread = bt.Read(mybyte, donow, zipsize)
                    If byteread = 0 Then Exit While
                    donow = donow + byteread
                    zipsize = zipsize - byteread
                    Me.Invoke(New MethodInvoker(Sub()
                                                    ProgressCdownload.Value = ProgressCdownload.Value + byteread
                                                    Progressdownload.Value = Progressdownload.Value + byteread
                                                End Sub))
                End While

                myfilestream = New IO.FileStream(savepath, IO.FileMode.Create)

                ' Only the donow bytes actually received are written.
                myfilestream.Write(mybyte, 0, donow)

                myfilestream.Flush()
                myfilestream.Close()
                myhttpwebrequest.Abort()
                myhttpwebresponse.Close()
                bt.Close()

                System.Threading.Thread.Sleep(2000)

            Next
            Me.Invoke(New MethodInvoker(Sub() Progressdownload.Value = alldownloadbyte))
        Catch ex As Exception
            If myfilestream IsNot Nothing Then myfilestream.Close()
            If bt IsNot Nothing Then bt.Close()
            If myhttpwebresponse IsNot Nothing Then myhttpwebresponse.Close()
            Me.Invoke(New MethodInvoker(Sub()
                                            lbl.Text = "下载更新文件失败..."
                                            resetbtn()
                                        End Sub))
            Exit Sub
        End Try

        ' Stops the running program first, then waits 3 seconds so its files are released before
        ' they are overwritten.
        closeexe()
        System.Threading.Thread.Sleep(3000)
        Me.Invoke(New MethodInvoker(AddressOf updatefile))

        Me.Invoke(New MethodInvoker(AddressOf deltmpfiles))
        ' The temp folder has already been removed here even when updatefile failed.
        If Me.btnupdate.Enabled = True Then Exit Sub

        If CheckEdit3.Checked Then
            Me.Invoke(New MethodInvoker(AddressOf startexe))
        Else
            Me.Invoke(New MethodInvoker(Sub() btnclose.Enabled = True))
        End If

        Me.Invoke(New MethodInvoker(Sub() Me.Focus()))
        ' With the auto-close option on, the window closes 5 seconds after a successful update.
        If CheckEdit2.Checked Then
            Me.Invoke(New MethodInvoker(Sub() lbl.Text = "升级程序将在5秒内自动关闭..."))
            System.Threading.Thread.Sleep(5000)
            Me.Invoke(New MethodInvoker(Sub() Me.Close()))
        End If
    End Sub

    ''' <summary>
    ''' With the save-prompt option on, the user must confirm. Cancel waits 60 seconds and asks
    ''' again, repeating until OK; the prompt is shown from the worker thread.
    ''' </summary>
    Private Sub closeexe()

        If CheckEdit1.Checked Then
            If (MessageBox.Show("升级程序正要关闭主程序，请确认已经保存了当前数据，按取消将会在一分钟后提示您进行升级。", "系统提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.OK) Then
                Me.Invoke(New MethodInvoker(Sub() PictureBox5.Image = Image.FromFile(down)))
                Me.killprocess(ProgramName)
                Me.killprocess("updateUI")
            Else
                System.Threading.Thread.Sleep(60000)
                closeexe()
            End If
        Else
            Me.Invoke(New MethodInvoker(Sub() PictureBox5.Image = Image.FromFile(down)))
            Me.killprocess(ProgramName)
            Me.killprocess("updateUI")
        End If

    End Sub

    ''' <summary>
    ''' Copies each staged file over its target with overwrite, both paths confined by inbasefolder.
    ''' Retry repeats the whole copy from the first file; cancel reports failure and re-enables the
    ''' buttons.
    ''' </summary>
    Private Sub updatefile()

        PictureBox6.Image = Image.FromFile(down)

        Try

            Dim i As Integer
            For i = 0 To updatedataset.Tables("file").Rows.Count - 1
                File.Copy(inbasefolder(tempfolder, "\" & updatedataset.Tables("file").Rows(i)("filename")), inbasefolder(Application.StartupPath, updatedataset.Tables("file").Rows(i)("target")), True)
            Next
        Catch ex As Exception
            If (MessageBox.Show("更新升级文件出现异常的错误，需要重试吗？", "系统信息", MessageBoxButtons.RetryCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = DialogResult.Retry) Then
                updatefile()
            Else
                lbl.Text = "升级到新版本失败,可能应用程序未关闭..."
                resetbtn()
                Exit Sub
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the temp folder recursively; errors such as a missing folder are ignored.
    ''' </summary>
    Private Sub deltmpfiles()

        PictureBox7.Image = Image.FromFile(down)
        Try
            fso.DeleteFolder(tempfolder, True)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub startexe()
        PictureBox8.Image = Image.FromFile(down)
        Try

            System.Diagnostics.Process.Start(Application.StartupPath & "\" & ProgramName & ".exe")

        Catch ex As Exception
            lbl.Text = "更新成功,但未能启动应用程序,请手动启动..."

        Finally
            ' The close button is enabled whether or not the program started.
            btnclose.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' btnupdate stays disabled while the worker thread runs. Clearing the dataset keeps rows from
    ''' an earlier run out of this one.
    ''' </summary>
    Private Sub btnupdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnupdate.Click
        reset()
        btnupdate.Enabled = False
        btnclose.Enabled = False

        GroupBox1.Text = "下载进度"
        lbl.Text = ""
        updatedataset.Clear()

        runthread = New Threading.Thread(AddressOf downfiles)
        runthread.Start()

    End Sub

    Private Sub btnclose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Dispatches on the menu item's text, which must match these strings exactly.
    ''' </summary>
    Private Sub MenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem1.Click, MenuItem3.Click
        Dim CurrentMenu As MenuItem
        CurrentMenu = CType(sender, MenuItem)
        Select Case CurrentMenu.Text
            Case "显示界面"
                Me.WindowState = FormWindowState.Normal
                Me.Focus()
            Case "退出"
                Me.Close()
        End Select
    End Sub

    ''' <summary>
    ''' Keeps the exit menu item in step with the close button, so the menu cannot close the window
    ''' during an update.
    ''' </summary>
    Private Sub btnclose_EnabledChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnclose.EnabledChanged
        MenuItem3.Enabled = btnclose.Enabled
    End Sub

    ''' <summary>
    ''' Each checkbox handler stores 1 or 0 under its updatecfg key for the next start and ignores
    ''' write errors.
    ''' </summary>
    Private Sub CheckEdit1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit1.CheckedChanged
        Try
            If CheckEdit1.Checked Then
                AddToINI(inipath, "updatecfg", "savetip", "1")
            Else
                AddToINI(inipath, "updatecfg", "savetip", "0")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CheckEdit2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit2.CheckedChanged
        Try
            If CheckEdit2.Checked Then
                AddToINI(inipath, "updatecfg", "clsfrm", "1")
            Else
                AddToINI(inipath, "updatecfg", "clsfrm", "0")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub CheckEdit3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckEdit3.CheckedChanged
        Try
            If CheckEdit3.Checked Then
                AddToINI(inipath, "updatecfg", "showmain", "1")
            Else
                AddToINI(inipath, "updatecfg", "showmain", "0")
            End If
        Catch ex As Exception

        End Try

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' Unix needs xdg-open to launch a URL, while elsewhere Process.Start hands the URL to the
        ' shell.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            System.Diagnostics.Process.Start("xdg-open", "http://www.sample-home.example")
        Else
            System.Diagnostics.Process.Start("http://www.sample-home.example")
        End If
    End Sub
End Class
