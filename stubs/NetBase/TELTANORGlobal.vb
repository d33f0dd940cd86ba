' Stand-in for the maker's framework: TELTANORGlobal, the framework's global state and services —
' the command-line dictionary, the string resources (read from the store table XDS.STRINGRES),
' the registered callbacks, the application name, status and progress reporting (passed on to the
' registered IServerStatus), the user's global write access, the user's local data folder and the
' framework's icons (blank placeholders made in code, sized from the name: ...16, ...24, ...32).
Imports System.IO
Imports TELTANORSystem.BackEnd

Namespace TELTANORSystem.TELTANORNetBase

    Public Class TELTANORGlobal

        Private Shared _SocketCallBack As ISocketCallback
        Private Shared _XDSCallBack As IXDSCallBack
        Private Shared _ServerTimerCallBack As IServerTimerCallBack
        Private Shared _StatusCallBack As IServerStatus
        Private Shared _Terminator As ITerminator
        Private Shared _InProgress As Boolean
        Private Shared ReadOnly _StatusLog As New List(Of String)
        Private Shared ReadOnly _Icons As New Dictionary(Of String, System.Drawing.Icon)(StringComparer.OrdinalIgnoreCase)
        Private Shared _StatusForm As Form

        ''' <summary>Command-line keys and values (keys compare without case).</summary>
        Public Shared Property CmdLineDictionary() As Dictionary(Of String, String) = New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Public Shared Property ApplicationFriendlyName() As String = ""

#Region " String resources "

        ''' <summary>A string resource of the framework (PORT, SID ...); "" when it has none.</summary>
        Public Shared Function GetTELTANORStringRes(ByVal name As String) As String
            Return If(BackEndXds.StringResource(name), "")
        End Function

#End Region

#Region " Callback registration "

        Public Shared Sub RegisterSocketCallBack(ByVal callBack As ISocketCallback)
            _SocketCallBack = callBack
        End Sub

        ''' <summary>The socket callback that the next SetupComms connection reports to.</summary>
        Friend Shared ReadOnly Property SocketCallBack() As ISocketCallback
            Get
                Return _SocketCallBack
            End Get
        End Property

        ''' <summary>Replaces the XDS callback; XDS completions go to the one registered when requested.</summary>
        Public Shared Sub RegisterXDSCallBack(ByVal callBack As IXDSCallBack)
            _XDSCallBack = callBack
        End Sub

        Friend Shared ReadOnly Property XDSCallBack() As IXDSCallBack
            Get
                Return _XDSCallBack
            End Get
        End Property

        Public Shared Sub RegisterServerTimerCallBack(ByVal callBack As IServerTimerCallBack)
            _ServerTimerCallBack = callBack
        End Sub

        Public Shared Sub RegisterClientServerStatusCallBack(ByVal callBack As IServerStatus)
            _StatusCallBack = callBack
        End Sub

        Public Shared Sub RegisterTerminator(ByVal terminator As ITerminator)
            _Terminator = terminator
        End Sub

#End Region

#Region " Status and progress "

        ''' <summary>Adds a line to the status log and tells the status callback.</summary>
        Public Shared Sub AddStatus(ByVal level As Integer, ByVal message As String)
            _StatusLog.Add(Now.ToString("HH:mm:ss") & "  " & message)
            If _StatusCallBack IsNot Nothing Then _StatusCallBack.NotifyClient(Nothing, message)
            If _StatusForm IsNot Nothing AndAlso Not _StatusForm.IsDisposed Then FillStatusForm()
        End Sub

        ''' <summary>Shows the status log in a window.</summary>
        Public Shared Sub ShowStatus()
            If _StatusForm Is Nothing OrElse _StatusForm.IsDisposed Then
                _StatusForm = New Form With {.Text = ApplicationFriendlyName & " - Status", .Width = 520, .Height = 320, .ShowInTaskbar = False}
                _StatusForm.Controls.Add(New ListBox With {.Dock = DockStyle.Fill, .Name = "lstStatus"})
            End If
            FillStatusForm()
            _StatusForm.Show()
            _StatusForm.BringToFront()
        End Sub

        Private Shared Sub FillStatusForm()
            Dim list As ListBox = CType(_StatusForm.Controls("lstStatus"), ListBox)
            list.Items.Clear()
            For Each line As String In _StatusLog
                list.Items.Add(line)
            Next
        End Sub

        ''' <summary>
        ''' Reports progress to the status callback: the first call starts a progress run, each
        ''' call passes the percentage (kept within 0-100) and the message.
        ''' </summary>
        Public Shared Sub ShowProgress(ByVal title As Object, ByVal message As String, ByVal percentage As Integer, ByVal pOption1 As Boolean, ByVal pOption2 As Boolean, ByVal pOption3 As Integer)
            If _StatusCallBack Is Nothing Then Return
            If Not _InProgress Then
                _InProgress = True
                _StatusCallBack.NotifyStartProgress(Nothing)
            End If
            _StatusCallBack.NotifyProgress(Nothing, Math.Max(0, Math.Min(100, percentage)), message)
        End Sub

        ''' <summary>Ends the progress run started by ShowProgress.</summary>
        Public Shared Sub CloseProgress()
            If Not _InProgress Then Return
            _InProgress = False
            If _StatusCallBack IsNot Nothing Then _StatusCallBack.NotifyCloseProgress(Nothing)
        End Sub

#End Region

#Region " User "

        ''' <summary>Whether the signed-on user may write at all (XDS.USERS).</summary>
        Public Shared ReadOnly Property GlobalWriteAccess() As Boolean
            Get
                Return BackEndXds.CurrentUser.WriteAccess
            End Get
        End Property

        ''' <summary>The user's local data folder (created on first use), under the LOCAL= folder of the command line or else the temporary folder.</summary>
        Public Shared ReadOnly Property TELTANORPathDataQCCUser() As String
            Get
                Dim root As String = Path.Combine(Path.GetTempPath(), "TELNEZA")
                If CmdLineDictionary IsNot Nothing AndAlso CmdLineDictionary.ContainsKey("LOCAL") Then root = CmdLineDictionary("LOCAL")
                Dim folder As String = Path.Combine(root, BackEndXds.CurrentUser.Name)
                Directory.CreateDirectory(folder)
                Return folder
            End Get
        End Property

#End Region

#Region " Icons "

        ''' <summary>The framework icon of that name: a blank placeholder of the size the name ends with.</summary>
        Public Shared Function GetTELTANORIcon(ByVal name As String) As System.Drawing.Icon
            If name Is Nothing Then name = ""
            Dim icon As System.Drawing.Icon = Nothing
            If Not _Icons.TryGetValue(name, icon) Then
                Dim size As Integer = 16
                For Each s As Integer In New Integer() {48, 32, 24, 16}
                    If name.EndsWith(s.ToString()) OrElse name.EndsWith(s.ToString() & "_D") Then size = s : Exit For
                Next
                icon = BlankIcon(size)
                _Icons(name) = icon
            End If
            Return icon
        End Function

        Public Shared Function GetQSSIcon(ByVal name As String) As System.Drawing.Icon
            Return GetTELTANORIcon(name)
        End Function

        ''' <summary>A fully transparent 32-bit icon of size x size pixels, built as an .ico stream.</summary>
        Private Shared Function BlankIcon(ByVal size As Integer) As System.Drawing.Icon
            Dim ms As New MemoryStream
            Dim w As New BinaryWriter(ms)
            Dim maskRow As Integer = ((size + 31) \ 32) * 4
            Dim imageBytes As Integer = 40 + size * size * 4 + maskRow * size
            ' ICONDIR and one ICONDIRENTRY
            w.Write(CShort(0)) : w.Write(CShort(1)) : w.Write(CShort(1))
            w.Write(CByte(size)) : w.Write(CByte(size)) : w.Write(CByte(0)) : w.Write(CByte(0))
            w.Write(CShort(1)) : w.Write(CShort(32)) : w.Write(imageBytes) : w.Write(22)
            ' BITMAPINFOHEADER (height counts the XOR and AND masks)
            w.Write(40) : w.Write(size) : w.Write(size * 2) : w.Write(CShort(1)) : w.Write(CShort(32))
            w.Write(0) : w.Write(size * size * 4 + maskRow * size) : w.Write(0) : w.Write(0) : w.Write(0) : w.Write(0)
            w.Write(New Byte(size * size * 4 - 1) {})
            Dim mask(maskRow * size - 1) As Byte
            For i As Integer = 0 To mask.Length - 1
                mask(i) = &HFF
            Next
            w.Write(mask)
            w.Flush()
            ms.Position = 0
            Return New System.Drawing.Icon(ms)
        End Function

#End Region

    End Class

End Namespace
