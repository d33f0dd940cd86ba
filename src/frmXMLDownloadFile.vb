' Lets the user download a server-generated text payload for a given mode and period key and save
' it as a file in a chosen download folder. On load the form sets up its status strip, restores
' its saved bounds and fills the folder combo from the saved folder list. The user then picks a
' folder, either from the combo or through a folder dialog, and each change goes through the
' DestinationFolder setter, which refreshes the file-exists label. The download handlers check the
' name and folder, ask before overwriting, and then call DownloadFile, which splits
' length-prefixed records into lines. The _LoadingFolders flag wraps programmatic combo selections
' so that the selection handlers ignore them, and closing the form saves the bounds and the
' current folder.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations

Public Class frmXMLDownloadFile
#Region " VARIABLES "
    ''' <summary>
    ''' Created in SetUpStatusStrips during Load; DisplayStatus and DisplayUsersec do nothing until
    ''' it exists.
    ''' </summary>
    Private _SSManager As TELTANORSystem.TELTANORNetBase.TELTANORStatusStripManager
    ''' <summary>
    ''' Progress bar borrowed from the status strip manager's progress panel, not a control of its
    ''' own.
    ''' </summary>
    Private tspProgress As ToolStripProgressBar
    Private _SourceFolder As String = ""
    Private _DestinationFolder As String = ""
    ''' <summary>
    ''' Widest folder text measured so far, in pixels; it only ever grows, and the combo width is
    ''' this plus 20.
    ''' </summary>
    Private _TextWidest As Integer
    ''' <summary>
    ''' True while code changes the combo selection, so SelectedIndexChanged returns early instead
    ''' of reacting to those changes.
    ''' </summary>
    Private _LoadingFolders As Boolean
    ''' <summary>
    ''' Filename passed to the constructor, kept so tsmOriginal can put it back after the user edits
    ''' the box.
    ''' </summary>
    Private _OriginalFilename As String
    Private _LiveOrTest As String
    Private _PERyymmX As String
    ''' <summary>
    ''' Set when DropDownClosed opens the folder dialog. The next SelectedIndexChanged that gets
    ''' past its earlier guards clears it and only refreshes the label, so the dialog is not opened
    ''' a second time.
    ''' </summary>
    Private _GetDownloadFolderCalledFromDropDownClosed As Boolean
#End Region
#Region " FORM "
    ''' <summary>
    ''' Mode and period key are stored unchanged and passed to the server call in DownloadFile.
    ''' Setting the filename text fires TextChanged, but with no destination folder yet, only the
    ''' download button's enabled state changes.
    ''' </summary>
    Public Sub New(ByVal File As String, ByVal LiveOrTest As String, ByVal PERyymmX As String)
        InitializeComponent()
        qtbFilename.Text = File
        _OriginalFilename = File
        Me._LiveOrTest = LiveOrTest
        Me._PERyymmX = PERyymmX

    End Sub
    ''' <summary>
    ''' Persists bounds and the current destination folder so LoadDownloadFolders can reselect it
    ''' next time.
    ''' </summary>
    Private Sub frmXMLDownloadFile_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        SaveSettings()
    End Sub
    ''' <summary>
    ''' Status strips are created first, because later steps may report status; GetSettings restores
    ''' bounds and then loads the folders.
    ''' </summary>
    Private Sub frmXMLDownloadFile_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SetUpStatusStrips()
        SetupIcons()
        GetSettings()
    End Sub
    Private Sub frm_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        ' Only normal-state bounds are saved, so a maximized or minimized size never replaces the
        ' remembered one.
        If Me.WindowState <> FormWindowState.Normal Then Exit Sub
        SaveFormLocSize(Me, SettingsXMLDownloadFileFormLocSize)
    End Sub
    Private Sub frm_Move(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Move
        If Me.WindowState = FormWindowState.Normal Then
            ' Move also fires while the form is being created or is hidden; skipping those keeps
            ' intermediate positions out of settings.
            If Not Me.Visible OrElse Not Me.Created Then
                Exit Sub
            End If
            SaveFormLocSize(Me, SettingsXMLDownloadFileFormLocSize)
        End If
    End Sub
#End Region
#Region " PROPERTIES "
    Public Property DestinationFolder() As String
        Get
            Return _DestinationFolder
        End Get
        Set(ByVal value As String)
            ' Keeps exactly one trailing path separator (a backslash on Windows), so the folder and
            ' file name can be joined directly: "C:\Out\\" becomes "C:\Out\". Nothing, or only
            ' separators, becomes "". Every assignment refreshes the file label.
            If value Is Nothing OrElse value.TrimEnd(IO.Path.DirectorySeparatorChar) = "" Then
                _DestinationFolder = ""
            Else
                _DestinationFolder = value.TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
            End If

            CheckFileExists()
        End Set
    End Property
#End Region
#Region " SUBROUTINES AND FUNCTIONS "
    ''' <summary>
    ''' Logging and the status message sit in separate Try blocks, so a logging failure still lets
    ''' the status text be shown.
    ''' </summary>
    Private Sub DisplayStatus(ByVal msg As String)
        Try
            If modGlobal.STATUSLogging Then modGlobal.AppendToSTATUSLog(msg, Me.Name)
        Catch ex As Exception

        End Try
        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(msg)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub DisplayUsersec(ByVal msg As String)
        If _SSManager Is Nothing Then Exit Sub

        _SSManager.setUsersecString(msg)
    End Sub
    ''' <summary>
    ''' Rebuilds the combo: the placeholder first, then each saved folder. AddDownloadFolder inserts
    ''' new items at index 1, so the saved list [A, B, C] becomes [placeholder, C, B, A].
    ''' tcbOnly=True leaves the saved list untouched, and exact-text duplicates are skipped.
    ''' </summary>
    Private Sub LoadDownloadFolders()
        With tcbDownloadFolders
            .Items.Clear()

            Dim folder As String = "<choose download folder ...>"
            AddDownloadFolder(folder, False, True)

            If SettingsRCA341DownloadFolders IsNot Nothing AndAlso SettingsRCA341DownloadFolders.Length > 0 Then
                For Each folder In SettingsRCA341DownloadFolders
                    If folder = "" Then Continue For

                    AddDownloadFolder(folder, False, True)
                Next
            End If

            ' With at least one real folder, the remembered folder is selected by exact-text
            ' match. If there is none, or no match (-1), index 1 is used. The destination is then
            ' set explicitly, because the selection was made with events suppressed.
            If .Items.Count > 1 Then
                If SettingsRCA341DownloadFolder = "" Then
                    _LoadingFolders = True
                    .SelectedIndex = 1
                    _LoadingFolders = False
                    Me.DestinationFolder = Me.tcbDownloadFolders.SelectedItem.ToString
                Else

                    _LoadingFolders = True
                    Dim idx As Integer = .Items.IndexOf(SettingsRCA341DownloadFolder)

                    If idx >= 1 Then
                        .SelectedIndex = idx
                    Else
                        .SelectedIndex = 1
                    End If
                    _LoadingFolders = False
                    Me.DestinationFolder = Me.tcbDownloadFolders.SelectedItem.ToString
                End If

            Else
                ' Only the placeholder is present, so it is selected quietly and DestinationFolder
                ' stays "".
                _LoadingFolders = True
                .SelectedIndex = 0
                _LoadingFolders = False
            End If
        End With
    End Sub
    Private Sub SetUpStatusStrips()
        _SSManager = New TELTANORStatusStripManager(Me)
        _SSManager.SetUpStatusStrips(True, True, True, True, _
                                     False, True, True, True, True, _
                                     TELTANORStatusStripMode.Status, DATA_FORM_MODE.Display)
        ' The bar starts hidden; StartProgress shows it and CloseProgress together with
        ' tmrCloseProgress hides it.
        tspProgress = _SSManager.ProgressbarPanel
        With tspProgress
            .Visible = False
            .ForeColor = Color.LightCoral
            .Minimum = 0
            .Maximum = 100
            .Step = 1
            .Value = 0
            .MarqueeAnimationSpeed = 50
            .Style = ProgressBarStyle.Marquee
        End With
    End Sub
    Private Sub SetupIcons()
        With Me
            SetupMenuAndButton(.tsmClose, .tsbClose, "icoEXITS24", Nothing)
            SetupMenuAndButton(.tsmSaveAndReturn, .tsbSaveAndReturn, "icoQSSPERDOWNLOADERCLOSE24", Nothing)
            SetupMenuAndButton(.tsmPrintScreen, .tsbPrintScreen, "icoPRINTSCREEN24", Nothing)
            SetupMenuAndButton(.tsmChooseDownloadFolder, .tsbChooseDownloadFolder, "icoFOLDER_FOLDER_24", Nothing)
        End With
    End Sub
    ''' <summary>
    ''' Fetches the payload for the stored mode and period key; an empty reply counts as failure and
    ''' shows the server call's error message. The reply is a run of records, each a 4-character
    ''' decimal length followed by that many characters, and each record becomes one line of the
    ''' file. Returns True only when the file was written.
    ''' </summary>
    Private Function DownloadFile(ByVal path As String) As Boolean
        Dim GetMemoCnt As Integer
        StartProgress()


        DisplayStatus("Getting xml from server ...")

        Dim ok As Boolean

        Dim getPERSXMLDownloadsParms As New GlobalServerCalls.GetPERSXMLDownloadsParms()
        With getPERSXMLDownloadsParms
            .Mode = _LiveOrTest
            .PERyymmX = _PERyymmX
        End With

        Dim XMLData As String = GlobalServerCalls.GetPERSXMLDownloads(EntryPoint._MySocketProxy, getPERSXMLDownloadsParms)

        If XMLData.Length = 0 Then
            CloseProgress(True)
            DisplayStatus("Download failed " & GlobalServerCalls._GetPERSXMLDownloadResultErrorMsg)

            MessageBox.Show(GlobalServerCalls._GetPERSXMLDownloadResultErrorMsg, _
                         "Download failed", _
                         MessageBoxButtons.OK, _
                         MessageBoxIcon.Error, _
                         MessageBoxDefaultButton.Button1)
            Return False
        End If

        ok = True
        DisplayStatus("writing to file ...")
        ' Lets the status text repaint before the file is written.
        Application.DoEvents()


        Try
            Dim data As String = ""
            Dim SLen As String = ""
            Dim VSLen As Integer

            Dim objWriter As New System.IO.StreamWriter(path)
            With objWriter
                Dim idx As Integer
                ' The loop index is moved forward inside the For. For "0005hello0003abc" (16
                ' chars): idx 1 reads "0005", moves to 5, writes "hello", is set to 9 and Next
                ' makes it 10. Then "0003" is read, idx goes to 14 and "abc" is written. idx
                ' becomes 16, Next makes it 17 and the loop ends.
                For idx = 1 To XMLData.Length
                    'get the size of the next line
                    VSLen = 4
                    SLen = Mid(XMLData, idx, VSLen)
                    ' A prefix that is not numeric, such as trailing text or a short tail, ends
                    ' the parse; records already written stay in the file.
                    If Not IsNumeric(SLen) Then
                        Exit For
                    End If
                    VSLen = CInt(SLen)

                    idx = idx + 4

                    'get the next line
                    data = Mid(XMLData, idx, VSLen)

                    .WriteLine(data)
                    GetMemoCnt += 1

                    idx = idx + VSLen - 1
                Next

                .Close()
            End With
        Catch ex As Exception
            CloseProgress(True)
            MessageBox.Show("Failed to create the file", _
                            ex.Message, _
                            MessageBoxButtons.OK, _
                            MessageBoxIcon.Error, _
                            MessageBoxDefaultButton.Button1)
            Return False
        End Try

        CloseProgress(True)
        ' For example "1 line written to file" but "3 lines written to file"; IIf returns Object,
        ' so ToString is needed for the concatenation.
        DisplayStatus(GetMemoCnt.ToString & " line" & IIf(GetMemoCnt = 1, "", "s").ToString & " written to file")
        Return True

    End Function
    Private Sub qtbFilename_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles qtbFilename.TextChanged
        CheckFileExists()
    End Sub
    ''' <summary>
    ''' Rebuilds the file label from disk; saySaved=True gives a green "file saved" heading instead
    ''' of "file exists". The download button is enabled whenever the trimmed name is non-empty. The
    ''' label needs a destination longer than one character, and it stays hidden if the file is
    ''' absent or anything in the Try throws.
    ''' </summary>
    Private Sub CheckFileExists(Optional ByVal saySaved As Boolean = False)
        Dim file As String = qtbFilename.Text.Trim()
        qlFileExists.Visible = False
        qlFileSaved.Visible = False
        btnDownload.Enabled = file <> ""
        If file <> "" AndAlso Me._DestinationFolder.Length > 1 Then
            Dim fullPath As String = Me.DestinationFolder & qtbFilename.Text

            Dim sb As New Text.StringBuilder
            If My.Computer.FileSystem.FileExists(fullPath) Then
                Try
                    Dim fi As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(fullPath)
                    If saySaved Then
                        sb.Append("file saved: ")
                        qlFileSaved.ForeColor = Color.Black
                        qlFileSaved.BackColor = Color.LightGreen
                    Else
                        sb.Append("file exists: ")
                        qlFileSaved.ForeColor = Color.Black
                        qlFileSaved.BackColor = SystemColors.Control
                    End If

                    ' The formatted timestamp is split on spaces, and its first two pieces are
                    ' shown as Date and Time. A string with no space makes the second index throw,
                    ' and the catch leaves the label hidden.
                    Dim dtStr As String = modGlobal.FormatTELTANORDateString(fi.LastWriteTime, True)
                    Dim dtArray() As String = Split(dtStr, " ")
                    If dtArray.Length = 0 Then
                        sb.Append(dtStr)
                        sb.Append(Space(4))
                    Else
                        sb.AppendLine()
                        sb.Append("Date: ")
                        sb.AppendLine(dtArray(0))
                        sb.Append("Time: ")
                        sb.AppendLine(dtArray(1))

                    End If
                    sb.Append("Size: ")

                    ' Groups digits, so 1234 shows as "1,234 bytes"; the singular is used only for
                    ' exactly 1.
                    sb.Append(Format(fi.Length, "#,##0"))
                    If fi.Length = 1 Then
                        sb.Append(" byte")
                    Else
                        sb.Append(" bytes")
                    End If
                    qlFileSaved.Text = sb.ToString
                    qlFileSaved.Visible = True

                Catch ex As Exception

                End Try
            End If

        End If

    End Sub
    ''' <summary>
    ''' Bounds are restored before the folder list loads; loading the folders sets DestinationFolder
    ''' and so refreshes the label.
    ''' </summary>
    Private Sub GetSettings()
        SetupFormLocSize(Me, SettingsXMLDownloadFileFormLocSize, False)
        LoadDownloadFolders()
    End Sub
    Private Sub SaveSettings()
        If Me.WindowState = FormWindowState.Normal Then
            SaveFormLocSize(Me, SettingsXMLDownloadFileFormLocSize)
        End If
        ' The setter's value is saved as-is: it has one trailing separator, or is "" when no
        ' folder is chosen.
        SettingsRCA341DownloadFolder = Me.DestinationFolder
    End Sub
    ''' <summary>
    ''' Clears the destination and quietly moves the combo to the placeholder before showing the
    ''' folder dialog. On cancel the previous index is restored without suppression, so
    ''' SelectedIndexChanged decides what follows. On OK the setter normalizes the path, and
    ''' AddDownloadFolder records it in the saved list and selects it in the combo.
    ''' </summary>
    Private Sub GetDownloadFolder()
        Dim savedFolder As String = ""
        Dim idx As Integer = Me.tcbDownloadFolders.SelectedIndex
        Me.DestinationFolder = ""
        _LoadingFolders = True
        Me.tcbDownloadFolders.SelectedIndex = 0
        _LoadingFolders = False
        With FolderBrowserDialog1
            If _DestinationFolder <> "" Then
                .SelectedPath = _DestinationFolder
            End If
            Dim dr As DialogResult
            dr = .ShowDialog()
            If dr <> Windows.Forms.DialogResult.OK Then
                Me.tcbDownloadFolders.SelectedIndex = idx
                Exit Sub
            End If
            Me.DestinationFolder = .SelectedPath

            AddDownloadFolder(Me.DestinationFolder, True, False)

        End With
    End Sub
#End Region
#Region " CONTROL EVENTS "
    ''' <summary>
    ''' Shared by the Download button and the save-and-return menu and toolbar items. After a
    ''' successful download, the button keeps the form open while the other two close it.
    ''' </summary>
    Private Sub btnDownload_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDownload.Click, tsmSaveAndReturn.Click, tsbSaveAndReturn.Click
        Call DisplayStatus("")
        Dim file As String = qtbFilename.Text.Trim()
        If file = "" Then Exit Sub


        Dim btn As Button = TryCast(sender, Button)
        Dim FromButton As Boolean
        Dim ok As Boolean

        FromButton = Not (btn Is Nothing)


        ' A name containing no dot anywhere gets ".xml", so "report" becomes "report.xml" but
        ' "v1.2data" is left as is. Writing it back fires TextChanged and refreshes the label.
        If InStr(file, ".", CompareMethod.Binary) = 0 Then
            file = file & ".xml"

            qtbFilename.Text = file
        End If
        With My.Computer.FileSystem
            If Not My.Computer.FileSystem.DirectoryExists(Me.DestinationFolder) Then
                MessageBox.Show("The folder" & ChrW(13) & ChrW(10) & _
                                 DestinationFolder & ChrW(13) & ChrW(10) & _
                                "does not exist", _
                                "", _
                                MessageBoxButtons.OK, _
                                MessageBoxIcon.None)
                Exit Sub
            End If
            Dim fullPath As String = Me.DestinationFolder & qtbFilename.Text
            If My.Computer.FileSystem.FileExists(fullPath) Then
                ' Cancel, which is the default button, aborts; OK goes on and overwrites the file.
                If MessageBox.Show("File exists" & ControlChars.CrLf & "Overwrite the file?", _
                             Me.Text, _
                             MessageBoxButtons.OKCancel, _
                             MessageBoxIcon.Question, _
                             MessageBoxDefaultButton.Button2, _
                             "Overwrite File") = Windows.Forms.DialogResult.Cancel Then
                    Exit Sub
                End If
            End If
            If Trim(Me._DestinationFolder) = "" Then
                Call DisplayStatus("Please select a Destination Folder")
                Exit Sub
            End If
            ok = DownloadFile(fullPath)
            If ok Then
                ' Shows the green "file saved" label with the new file's date, time and size.
                CheckFileExists(True)

                MessageBox.Show("Download succeeded", _
                                 "Download XML File", _
                                 MessageBoxButtons.OK, _
                                 MessageBoxIcon.Information, _
                                 MessageBoxDefaultButton.Button1)

                If FromButton Then
                    Exit Sub
                End If

                Me.Close()
                Exit Sub
            End If

        End With
    End Sub
    ''' <summary>
    ''' Uses an open-file dialog as a picker for both name and folder; CheckFileExists=False allows
    ''' a new name to be typed. If the picked file's folder differs from the destination, ignoring
    ''' case, it becomes the destination and is added to both lists.
    ''' </summary>
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click

        Try

            With OpenFileDialog1
                .CheckPathExists = True
                .CheckFileExists = False
                .DefaultExt = ".xml"
                .FileName = qtbFilename.Text.Trim()
                .Filter = "xml files (*.xml)|*.xml|All Files (*.*)|*.*"
                .InitialDirectory = Me.DestinationFolder
                .Multiselect = False
                .RestoreDirectory = False
                .Title = Me.Text
                .ValidateNames = True
                .ShowDialog()
                If .SafeFileName = "" Then
                    Exit Sub
                End If
                ' Only a full path containing a backslash has a parent folder to take.
                If Not .FileName.Contains("\") Then
                    Exit Sub
                End If
                ' The added backslash is harmless, because the setter keeps exactly one trailing
                ' separator.
                Dim path As String = My.Computer.FileSystem.GetParentPath(.FileName) & "\"
                If path.ToLower <> Me.DestinationFolder.ToLower Then
                    Me.DestinationFolder = path
                    AddDownloadFolder(path, True, False)
                End If

                qtbFilename.Text = .SafeFileName

            End With
        Catch ex As Exception

        End Try

    End Sub
    Private Sub tsmChooseDownloadFolder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tsmChooseDownloadFolder.Click, tsbChooseDownloadFolder.Click
        GetDownloadFolder()
    End Sub
    ''' <summary>
    ''' Selections made while the list is open are applied here, since SelectedIndexChanged returns
    ''' early while DroppedDown. Choosing the placeholder opens the folder dialog.
    ''' </summary>
    Private Sub tcbDownloadFolders_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles tcbDownloadFolders.DropDownClosed
        If tcbDownloadFolders.SelectedItem Is Nothing Then Exit Sub
        If tcbDownloadFolders.SelectedItem.ToString = "<choose download folder ...>" Then
            _GetDownloadFolderCalledFromDropDownClosed = True
            GetDownloadFolder()
        Else
            Me.DestinationFolder = tcbDownloadFolders.SelectedItem.ToString
        End If
    End Sub
    ''' <summary>
    ''' Handles selections made with the list closed, such as from the keyboard. The guards skip an
    ''' empty selection, an open list, programmatic changes and the one change flagged by
    ''' DropDownClosed.
    ''' </summary>
    Private Sub tcbDownloadFolders_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tcbDownloadFolders.SelectedIndexChanged
        If tcbDownloadFolders.SelectedItem Is Nothing Then Exit Sub

        If tcbDownloadFolders.DroppedDown Then Exit Sub

        If _LoadingFolders Then Exit Sub

        If _GetDownloadFolderCalledFromDropDownClosed Then
            _GetDownloadFolderCalledFromDropDownClosed = False
            CheckFileExists(False)
            Exit Sub
        End If

        If tcbDownloadFolders.SelectedItem.ToString = "<choose download folder ...>" Then
            GetDownloadFolder()
            CheckFileExists(False)
        Else
            Me.DestinationFolder = tcbDownloadFolders.SelectedItem.ToString
        End If

    End Sub
    Private Sub tsmClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub
    Private Sub tsmOriginal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmOriginal.Click
        qtbFilename.Text = _OriginalFilename
    End Sub
    ''' <summary>
    ''' Adds a folder in two phases. Unless tcbOnly is set, it is appended to the saved list when
    ''' not already there, ignoring case. It is then added to the combo and, if selectIt is set,
    ''' selected with events suppressed. A Nothing list is ReDim'd to one empty slot, which the
    ''' Nothing-first-element branch then fills.
    ''' </summary>
    Private Sub AddDownloadFolder(ByVal folder As String, ByVal selectIt As Boolean, ByVal tcbOnly As Boolean)
        If tcbOnly Then
            GoTo a2
        End If
        Try
            If SettingsRCA341DownloadFolders Is Nothing Then
                ReDim SettingsRCA341DownloadFolders(0)
            End If
            If SettingsRCA341DownloadFolders.Length = 0 Then
                ReDim SettingsRCA341DownloadFolders(0)
                SettingsRCA341DownloadFolders(0) = folder

                GoTo a2
            End If
            If SettingsRCA341DownloadFolders(0) Is Nothing Then
                SettingsRCA341DownloadFolders(0) = folder
                GoTo a2
            End If

            Dim alreadyListed As Boolean
            For Each fldr As String In SettingsRCA341DownloadFolders
                If fldr.ToLower = folder.ToLower Then
                    alreadyListed = True
                    Exit For
                End If
            Next fldr
            If Not alreadyListed Then
                ' Grows the array by one: with 3 elements the new upper bound is 3, giving 4
                ' slots, and the folder goes into the last one.
                ReDim Preserve SettingsRCA341DownloadFolders(SettingsRCA341DownloadFolders.Length)
                SettingsRCA341DownloadFolders(SettingsRCA341DownloadFolders.Length - 1) = folder
            End If

        Catch ex As Exception

        End Try
a2:
        Try
            With tcbDownloadFolders
                ' Contains and IndexOf match exact text, so "C:\a\" and "C:\A\" can both appear in
                ' the combo even though the saved list treats them as one.
                If .Items.Contains(folder) Then
                    If selectIt Then
                        _LoadingFolders = True
                        .SelectedIndex = .Items.IndexOf(folder)
                        _LoadingFolders = False
                    End If
                Else
                    _LoadingFolders = True
                    If .Items.Count = 0 Then
                        .Items.Add(folder)
                        If selectIt Then .SelectedIndex = 0
                    Else

                        ' Index 0 stays the placeholder, so new folders go just below it.
                        .Items.Insert(1, folder)
                        If selectIt Then .SelectedIndex = 1
                    End If
                    _LoadingFolders = False
                End If

                ' Widens the combo to fit the widest folder added so far, plus 20 pixels; it never
                ' narrows.
                Dim g As Graphics = Me.CreateGraphics
                Dim sz As SizeF = g.MeasureString(folder, Me.tcbDownloadFolders.Font)
                If sz.ToSize.Width > Me._TextWidest Then
                    Me._TextWidest = sz.ToSize.Width
                End If
                Me.tcbDownloadFolders.Width = Me._TextWidest + 20
            End With
        Catch ex As Exception

        End Try


    End Sub
    ''' <summary>
    ''' Switching to Blocks lets the value be reset to 0 before the marquee animation is turned back
    ''' on.
    ''' </summary>
    Private Sub StartProgress()
        With tspProgress
            .Style = ProgressBarStyle.Blocks
            .Value = 0
            .Style = ProgressBarStyle.Marquee
            .Visible = True
        End With
    End Sub
    ''' <summary>
    ''' Peg=True shows a full bar so the user sees completion; tmrCloseProgress hides it on its next
    ''' tick. If anything fails, the bar is hidden at once.
    ''' </summary>
    Private Sub CloseProgress(Optional ByVal Peg As Boolean = True)
        Try
            With tspProgress
                .Style = ProgressBarStyle.Blocks
                If Peg Then
                    .Value = 100
                End If

                tmrCloseProgress.Enabled = True
            End With
        Catch ex As Exception
            tspProgress.Visible = False
            tmrCloseProgress.Enabled = False
        End Try
    End Sub
    ''' <summary>
    ''' Hides the bar once and stops the timer until CloseProgress enables it again.
    ''' </summary>
    Private Sub tmrCloseProgress_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCloseProgress.Tick
        tspProgress.Visible = False
        tmrCloseProgress.Enabled = False
    End Sub
    Private Sub tsbPrintScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsbPrintScreen.Click, tsmPrintScreen.Click
        Call PrintForm(Me)
    End Sub
#End Region

End Class
