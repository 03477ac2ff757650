Imports System.IO
Imports System.Net
Imports Resources


Partial Public Class UpdateForm
    ''' <summary>
    ''' These delegates wrap the On* setters so that code running off the UI thread can pass them to
    ''' Me.Invoke and have the form's controls changed on the thread that owns them.
    ''' </summary>
    Private Delegate Sub IntProgressCallback(ByVal value As Integer)
    Public Delegate Sub StatusCallback(ByVal [text] As String)
    Public Delegate Sub MaximumCallback(ByVal value As Long)
    Public Delegate Sub ValueCallback(ByVal value As Long)
    Public Delegate Sub LongCallback(ByVal value As Long)

    Private _WebClient As WebClient
    Private _Stream As Stream
    Private _FileStream As FileStream
    ''' <summary>
    ''' Shared read buffer for the asynchronous download; its 8192 bytes match the count passed to
    ''' each BeginRead, and every StreamCallback writes out of it before the next read is queued.
    ''' </summary>
    Private _Buffer() As Byte = New Byte(8191) {}
    ''' <summary>
    ''' Running total of downloaded bytes; PerformWork resets it and StreamCallback passes it to
    ''' OnIncProgress after each chunk.
    ''' </summary>
    Private _BytesWritten As Integer
    Private _TotalLen As Long
    Private _VerNo As Integer
    Private _ZipPath As String
    Private _UnzipPath As String
    Private _LatestVersion As String
    Private _QlmFileName As String
    Private _DownloadURL As String
    Private _InstallerPath As String
    ''' <summary>
    ''' Phase marker: CheckForUpdates sets it to the checking token and PerformWork to the
    ''' downloading token, and StreamCallback launches the installer only in the downloading phase.
    ''' </summary>
    Private _ProgSeg As String
    ''' <summary>
    ''' Set only after the installer process has started, so callers can tell a finished update from
    ''' a closed form.
    ''' </summary>
    Public UpdateDownloaded As Boolean
    Public AutoStart As Boolean
    Public IsSilent As Boolean


    ''' <summary>
    ''' DoEvents lets the label repaint at once, even when a long step follows on the same thread.
    ''' </summary>
    Private Sub OnSetText(ByVal [text] As String)
        lblProgress.Text = [text]
        Application.DoEvents()
    End Sub

    Private Sub OnSetMax(ByVal value As Long)
        ProgressBar1.Maximum = CInt(value)
    End Sub

    Private Sub OnSetValue(ByVal value As Long)
        ProgressBar1.Value = CInt(value)
    End Sub

    ''' <summary>
    ''' Adds to the current value rather than replacing it, so repeated calls accumulate.
    ''' </summary>
    Private Sub OnIncrementValue(ByVal value As Long)
        ProgressBar1.Value += value
    End Sub

    ''' <summary>
    ''' The installed version is compared by concatenating digits, the same way UpdateForm_Load
    ''' builds _VerNo; for example "5.3.12" with dots stripped becomes 5312 and matches a _VerNo of
    ''' 5312.
    ''' </summary>
    Private Sub PerformWork()
        'check the version
        If _VerNo = CInt(Replace(_LatestVersion, UiStrings.BuildTokenDot, UiStrings.General_Empty)) Then
            MsgBox(UiStrings.Message71_NoUpdateAvailable)
            Exit Sub
        Else
            lblProgress.Text = UiStrings.DownloadingUpdateMessage
            Application.DoEvents()
        End If

        Dim Resp As HttpWebResponse
        Dim request As HttpWebRequest

        Try
            ' A first request reads only the response headers to learn the file size; the body is
            ' fetched later by BeginDownload.
            request = HttpWebRequest.Create(_DownloadURL)
            request.UserAgent = UiStrings.UpdateDownloadUserAgent
            Resp = request.GetResponse
            Resp.Close()
        Catch ex As Exception
            MsgBox(ex.Message)
            Exit Sub
        End Try

        ' ContentLength is -1 when the server gives no length; -1 \ 1024 is 0, so the bar maximum
        ' becomes 0 and OnIncProgress never moves the bar.
        _TotalLen = Resp.ContentLength

        If ProgressBar1.InvokeRequired Then
            'set the max value of the progress bar
            Dim d As New MaximumCallback(AddressOf OnSetMax)
            ' The maximum is kept in kilobytes so large files fit the Integer range of the bar; a
            ' 5,000,000 byte file gives 5,000,000 \ 1024 = 4882.
            Me.Invoke(d, New Object() {_TotalLen \ 1024})
        Else
            ProgressBar1.Maximum = _TotalLen \ 1024
        End If

        ' Setting this before the download starts is what later makes StreamCallback run
        ' LaunchInstaller at end of stream.
        _ProgSeg = UiStrings.Update_DownloadingFiles

        'set the counter
        _BytesWritten = 0

        If lblProgress.InvokeRequired Then
            Dim d As New StatusCallback(AddressOf OnSetText)
            Me.Invoke(d, New Object() {UiStrings.DownloadingUpdateMessage})
        Else
            lblProgress.Text = UiStrings.DownloadingUpdateMessage
        End If
        Application.DoEvents()

        Try
            ' BeginDownload returns as soon as the first read is queued; the transfer continues in
            ' StreamCallback.
            BeginDownload(_DownloadURL, _InstallerPath)
        Catch ex As Exception
            System.Diagnostics.Trace.TraceInformation(UiStrings.TraceMessage162_ErrorDownloadingFile & ex.Message)
            If _Stream IsNot Nothing Then _Stream.Close()
            _WebClient.Dispose()
            ' On failure the installer file name inside the path is swapped for the fallback name,
            ' matching case-insensitively and replacing every occurrence, and the download is
            ' retried once; an error from the retry propagates to the caller.
            _InstallerPath = Replace(_InstallerPath, UiStrings.InstallerFileName, UiStrings.FallbackInstallerFileName, 1, -1, CompareMethod.Text)
            BeginDownload(_DownloadURL, _InstallerPath)
        End Try

        lblProgress.Text = UiStrings.DownloadingUpdateMessage

    End Sub

    ''' <summary>
    ''' Usually reached from StreamCallback on a worker thread, which is why the label update and
    ''' the Close call both go through Invoke.
    ''' </summary>
    Public Sub LaunchInstaller()

        Try
            If lblProgress.InvokeRequired Then
                Dim d As New StatusCallback(AddressOf OnSetText)
                Me.Invoke(d, New Object() {UiStrings.General_Empty})
            Else
                lblProgress.Text = UiStrings.General_Empty
            End If
            Application.DoEvents()
            ' If starting the process throws, UpdateDownloaded stays False and the form remains
            ' open with the error shown.
            System.Diagnostics.Process.Start(_InstallerPath)
            UpdateDownloaded = True
            'close the form
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For a zip entry path with separators after its first and second segments, the loop creates
    ''' sDir\first and then sDir\first\second; the text after the last separator is treated as a
    ''' file name and no directory is made for it.
    ''' </summary>
    Private Sub CreatePathDirectories(sZip As String, sDir As String)
        'Creates the directories named in the path under the target directory

        Dim ff, d As String

        Dim i As Integer

        i = sZip.IndexOf(UiStrings.General_TokenSlash)

        ' A path with no separator names a file at the root, so there is nothing to create.
        If i = -1 Then Exit Sub

        Do While i <> -1

            ff = sZip.Substring(0, i)
            i = sZip.IndexOf(UiStrings.General_TokenSlash, i + 1)
            ' Each prefix is converted to backslashes and appended under sDir with a backslash.
            d = sDir & UiStrings.General_TokenBSlash & ff.Replace(UiStrings.General_TokenSlash, UiStrings.General_TokenBSlash)
            If Directory.Exists(d) = False Then Directory.CreateDirectory(d)

        Loop

    End Sub

    ''' <summary>
    ''' Reads at most 2048 bytes per block until Read returns zero; a 5000 byte stream is read as
    ''' 2048, 2048 and 904 bytes and the function returns 5000.
    ''' </summary>
    Private Function CopyStream(ByRef instream As Stream, ByVal destpathname As String) As Long

        'Copies one stream into another.
        '
        '    instream - The stream to copy from.
        '    destpathname - The absolute pathname to write to
        '
        '    Returns: Long indicating the number of bytes transferred

        ' Create a file stream to write to
        Dim fs As FileStream = File.OpenWrite(destpathname)

        Dim readSize As Integer = 2048

        Dim bytesRead As Integer
        Dim data(readSize) As Byte
        Dim totalBytes As Long


        Do
            'Read a block

            bytesRead = instream.Read(data, 0, readSize)

            ' Exit if we reached end of file
            If (bytesRead <= 0) Then
                Exit Do
            End If

            'write to the output file
            fs.Write(data, 0, bytesRead)
            totalBytes = totalBytes + bytesRead

        Loop

        'close the output stream
        fs.Close()

        'Return total bytes read
        Return totalBytes

    End Function
    ''' <summary>
    ''' Opens the response stream and the output file, then queues only the first asynchronous read;
    ''' each later read is queued by StreamCallback, so this chain owns _WebClient, _Stream and
    ''' _FileStream until the end of the stream or an error.
    ''' </summary>
    Private Sub BeginDownload(ByVal _URL As String, ByVal savePath As String)

        _WebClient = New WebClient
        _WebClient.Headers.Add(UiStrings.Update_UserAgentHeader)
        _Stream = _WebClient.OpenRead(_URL)

        ' create the file 
        _FileStream = New FileStream(savePath, FileMode.Create)

        ' progress bar            
        lblProgress.Text = UiStrings.DownloadingUpdateMessage

        'create a callback
        _Stream.BeginRead(_Buffer, 0, 8192, AddressOf StreamCallback, Nothing)

        'now kick off the processing with an output of what's happening
        lblProgress.Text = UiStrings.DownloadingUpdateMessage

    End Sub

    ''' <summary>
    ''' Runs on a thread-pool thread once each read completes, so every form update here goes
    ''' through Invoke.
    ''' </summary>
    Private Sub StreamCallback(ByVal ar As IAsyncResult)

        Try

            'read the data from the output stream
            Dim bytesRead As Integer = _Stream.EndRead(ar)

            'exit if the end of the file has been encountered
            If bytesRead < 1 Then

                _Stream.Close()
                _FileStream.Close()
                _WebClient.Dispose()

                If ProgressBar1.InvokeRequired Then
                    'reset the progress bar
                    Dim d As New ValueCallback(AddressOf OnSetValue)
                    Me.Invoke(d, New Object() {0})
                Else
                    ProgressBar1.Value = 0
                End If
                'setup for an install
                If _ProgSeg = UiStrings.Update_DownloadingFiles Then
                    LaunchInstaller()
                End If

                Return
            End If

            'otherwise, increase the bytes count
            _BytesWritten += bytesRead

            'write to the output stream
            _FileStream.Write(_Buffer, 0, bytesRead)

            'report the progress
            Dim args2(0) As Object
            args2(0) = _BytesWritten
            ' The cumulative byte count, not this chunk's size, is passed on because OnIncProgress
            ' sets an absolute bar position.
            Me.Invoke(New IntProgressCallback(AddressOf OnIncProgress), args2)

            'setup the callback again
            _Stream.BeginRead(_Buffer, 0, 8192, AddressOf StreamCallback, Nothing)

        Catch ex As Exception
            'release the download and its file, then tell the user
            _Stream.Close()
            _WebClient.Dispose()
            Try
                _FileStream.Close()
            Catch
            End Try
            MsgBox(ex.Message)
        End Try

    End Sub


    Private Sub OnIncProgress(ByVal value As Integer)
        Try
            'set the progress bar value
            If ProgressBar1.Maximum > value \ 1024 Then
                If ProgressBar1.InvokeRequired Then
                    Dim d As New ValueCallback(AddressOf OnSetValue)
                    Me.Invoke(d, New Object() {value \ 1024})
                Else
                    ProgressBar1.Value = value \ 1024
                End If

            End If
        Catch
        End Try

    End Sub

    ''' <summary>
    ''' The key is padded to 8 characters with '*' and encoded as UTF-16, so an 8-character key
    ''' gives 16 bytes; the same bytes serve as both the key and the IV of the decryptor.
    ''' </summary>
    Private Sub DecryptFile(ByVal sKey As String, ByVal sInputFilename As String, ByVal sOutputFilename As String)

        Dim xfile As FileStream = Nothing, sw As FileStream = Nothing
        Try
            'Put the key data into a byte array
            Dim keyBytes() As Byte = New System.Text.UnicodeEncoding().GetBytes(sKey.PadRight(8, "*"c))

            ' Create the file stream
            xfile = New FileStream(sInputFilename, FileMode.Open)

            ' Create the stream
            sw = New FileStream(sOutputFilename, FileMode.Create)

            Dim rijndael As New System.Security.Cryptography.RijndaelManaged

            ' Create the decryptor making using the current key
            Dim decryptStream As System.Security.Cryptography.CryptoStream = New System.Security.Cryptography.CryptoStream(xfile, rijndael.CreateDecryptor(keyBytes, keyBytes), System.Security.Cryptography.CryptoStreamMode.Read)

            ' Decrypts one byte at a time until ReadByte returns -1 at the end of the decrypted
            ' data.
            Do
                'get the next byte
                Dim intCurrentByte As Integer = decryptStream.ReadByte()

                If intCurrentByte = -1 Then
                    Exit Do
                End If

                'write this byte to the file
                sw.WriteByte(CByte(intCurrentByte))

            Loop

            ' close the file
            sw.Close()
            decryptStream.Close()
            xfile.Close()

        Catch ex As Exception
            If sw IsNot Nothing Then sw.Close()
            If xfile IsNot Nothing Then xfile.Close()
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Copies the top-level files with overwrite and then replaces each subdirectory wholesale,
    ''' using the progress bar first as a file counter and then as a directory counter.
    ''' </summary>
    Private Sub CopyDirectory(ByVal SourcePath As String, ByVal DestPath As String)

        Dim sFiles() As String
        Dim sDirs() As String

        If Directory.Exists(DestPath) = False Then
            Directory.CreateDirectory(DestPath)
        End If

        'report to the user
        If lblProgress.InvokeRequired Then
            Dim d As New StatusCallback(AddressOf OnSetText)
            Me.Invoke(d, New Object() {UiStrings.Update_CopyingFilesToMessage})
        Else
            lblProgress.Text = UiStrings.Update_CopyingFilesToMessage
        End If
        Application.DoEvents()

        sFiles = Directory.GetFiles(SourcePath)

        'set the max value of the progress bar
        If ProgressBar1.InvokeRequired Then
            Dim d As New MaximumCallback(AddressOf OnSetMax)
            Me.Invoke(d, New Object() {sFiles.Length})
        Else
            ProgressBar1.Maximum = sFiles.Length
        End If

        For i As Integer = 0 To sFiles.Length - 1
            ' The third argument True overwrites existing files at the destination.
            File.Copy(sFiles(i), DestPath & UiStrings.General_TokenBSlash & Path.GetFileName(sFiles(i)), True)

            'increment the progress bar
            If ProgressBar1.InvokeRequired Then
                Dim d As New ValueCallback(AddressOf OnSetValue)
                Me.Invoke(d, New Object() {i + 1})
            Else
                ProgressBar1.Value = i + 1
            End If

        Next i

        'report to the user
        If lblProgress.InvokeRequired Then
            Dim d As New StatusCallback(AddressOf OnSetText)
            Me.Invoke(d, New Object() {UiStrings.Update_CopyingSubDirectories})
        Else
            lblProgress.Text = UiStrings.Update_CopyingSubDirectories
        End If
        Application.DoEvents()

        sDirs = Directory.GetDirectories(SourcePath)

        'set the max value of the progress bar
        If ProgressBar1.InvokeRequired Then
            Dim d As New MaximumCallback(AddressOf OnSetMax)
            Me.Invoke(d, New Object() {sDirs.Length})
        Else
            ProgressBar1.Maximum = sDirs.Length
        End If

        For i As Integer = 0 To sDirs.Length - 1
            ' The relative part keeps its leading separator, so SourcePath must have no trailing
            ' one: for SourcePath "C:\src" and subdirectory "C:\src\bin" the part is "\bin" and
            ' the copy goes to DestPath & "\bin".
            Dim sTemp As String = sDirs(i).Substring(SourcePath.Length)
            If Directory.Exists(DestPath + sTemp) Then
                ' The existing target subdirectory is deleted first, so files present only at the
                ' destination do not survive the copy.
                Directory.Delete(DestPath + sTemp, True)
            End If

            My.Computer.FileSystem.CopyDirectory(sDirs(i), DestPath + sTemp)

            'increment the progress bar
            If ProgressBar1.InvokeRequired Then
                Dim d As New ValueCallback(AddressOf OnSetValue)
                ' Here the bar is set to the zero-based index, while the file loop above uses i +
                ' 1.
                Me.Invoke(d, New Object() {i})
            Else
                ProgressBar1.Value = i
            End If

        Next i

        If ProgressBar1.InvokeRequired Then
            Dim d As New ValueCallback(AddressOf OnSetValue)
            Me.Invoke(d, New Object() {0})
        Else
            ProgressBar1.Value = 0
        End If

    End Sub

    Private Sub CmdClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub UpdateForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'center in parent
        AppState.CenterForm(Me)

        lblProgress.ForeColor = Label3.ForeColor

        Me.BringToFront()

        ' The installer is saved in the application directory; PerformWork may later switch this
        ' path to the fallback name.
        _InstallerPath = AppState.AppDirectory & UiStrings.InstallerFile

        Dim v As New Version(Application.ProductVersion)
        ' The Major, Minor and Build numbers are concatenated as text, not added, so 5.3.12
        ' becomes 5312; the revision is left out.
        _VerNo = CInt(v.Major & v.Minor & v.Build)

        ' With AutoStart the check runs from a one-second timer, so the form is shown before the
        ' network call is made.
        If AutoStart Then
            tmrStartDownload.Interval = 1000
            tmrStartDownload.Enabled = True
        End If

    End Sub

    Private Sub SetFormPalette()

        'change the form palette
        On Error Resume Next
        ' Declared without a type so the Palette members are resolved at run time on each control.
        Dim obj
        For Each obj In Controls
            obj.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.Desert
            obj.Palette.Border = Color.FromArgb(65, 131, 111)
            obj.Palette.Caption = Color.FromArgb(65, 131, 111)
            obj.Palette.CaptionText = Color.FromArgb(255, 255, 255)
            obj.Palette.CheckedDark = Color.FromArgb(63, 92, 122)
            obj.Palette.CheckedLight = Color.FromArgb(63, 92, 122)
            obj.Palette.Control = Color.FromArgb(55, 80, 106)
            obj.Palette.ControlBorder = Color.FromArgb(65, 131, 111)
            obj.Palette.ControlDark = Color.FromArgb(55, 80, 106)
            obj.Palette.ControlLight = Color.FromArgb(55, 80, 106)
            obj.Palette.ControlText = Color.FromArgb(193, 201, 209)
            obj.Palette.Highlight = Color.FromArgb(55, 80, 106)
            obj.Palette.HighlightDark = Color.FromArgb(55, 80, 106)
            obj.Palette.HighlightLight = Color.FromArgb(55, 80, 106)
            obj.Palette.HighlightText = Color.FromArgb(105, 124, 142)
            obj.Palette.Menu = Color.FromArgb(119, 191, 167)
            obj.Palette.MenuText = Color.FromArgb(0, 0, 0)
            obj.Palette.PressedDark = Color.FromArgb(63, 92, 122)
            obj.Palette.PressedLight = Color.FromArgb(63, 92, 122)
            obj.Palette.SelectedBorder = Color.FromArgb(107, 182, 159)
            obj.Palette.Window = Color.FromArgb(255, 255, 255)
            obj.Palette.WindowText = Color.FromArgb(0, 0, 0)
            'check for a label
            If TypeOf (obj) Is Label Then
                obj.BackColor = Color.WhiteSmoke
            End If
        Next

        Me.BackColor = Color.FromArgb(108, 127, 146)

    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub CheckForUpdates()

        ' Marks the checking phase so that a download finishing now would not launch the
        ' installer.
        _ProgSeg = UiStrings.Update_CheckingForUpdates
        lblProgress.Text = UiStrings.Update_CheckingForUpdatesText
        Application.DoEvents()

        Dim isThereANewerVersion As Boolean
        Dim ver As String

        Dim v As New Version(Application.ProductVersion)
        Dim xx As String = v.Major & UiStrings.BuildTokenDot & v.Minor & UiStrings.BuildTokenDot & v.Build & UiStrings.BuildTokenDot & v.Revision
        Dim DownloadUrl As String
        Dim FileName As String
        Dim LatestVersion As String
        ' DownloadUrl, FileName and LatestVersion are filled in through ByRef parameters; the URL
        ' and file name are kept in fields for PerformWork and lblManual_Click.
        AppState.License.QlmLicenseObject.GetLatestVersion(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, 5, 3, 0, DownloadUrl, FileName, LatestVersion)

        System.Diagnostics.Trace.TraceInformation(UiStrings.TraceMessage160_CheckingForVersion & xx)

        'check for updates
        ver = AppState.GetVersionInfo(LatestVersion, UiStrings.Update_VersionKey, UiStrings.Update_VersionField, False).LatestVersion

        _QlmFileName = FileName
        _DownloadURL = DownloadUrl

        ' End stops the whole application at once, not just this form, when the reported version
        ' is zero or has the invalid-license status.
        If Replace(ver, UiStrings.BuildTokenDot, UiStrings.General_Empty) = UiStrings.General_Zero Or ver.Contains(UiStrings.General_LicenseStatusInvalid) Then
            End
        End If

        Try
            If v < New Version(ver) Then
                isThereANewerVersion = True
            Else
                isThereANewerVersion = False
            End If
        Catch ex As Exception
            isThereANewerVersion = False
        End Try

        If isThereANewerVersion Then
            ' The label text contains the prompt that lblProgress_Click looks for, so only this
            ' branch makes a click on the label start the download.
            lblProgress.Text = UiStrings.Update_NewVersionAvailable & AppState.GetVersionInfo(LatestVersion, UiStrings.Update_VersionKey, UiStrings.Update_VersionField, False).LatestVersion & UiStrings.Update_ClickHereToDownloadIt
            lblProgress.ForeColor = lblManual.ForeColor
            lblManual.Visible = True
            ProgressBar1.Visible = True
        Else
            lblProgress.Text = UiStrings.Update_NoNewVersionAvailable
        End If

        Application.DoEvents()

    End Sub
    Private Sub tmrStartDownload_Tick(sender As Object, e As EventArgs) Handles tmrStartDownload.Tick

        'stop the timer
        tmrStartDownload.Enabled = False

        CheckForUpdates()

    End Sub
    Private Sub lblProgress_Click(sender As Object, e As EventArgs) Handles lblProgress.Click

        'start the download
        If LCase(lblProgress.Text).Contains(UiStrings.InstallPromptMarker) Then
            Me.PerformWork()
        End If

    End Sub
    Private Sub lblManual_Click(sender As Object, e As EventArgs) Handles lblManual.Click
        ' Opens the download URL with the shell's default handler as a manual download route.
        Process.Start(_DownloadURL)
    End Sub
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

End Class
