' Runs a dialog window whose only commands close it, with a status strip managed by
' TELTANORStatusStripManager. The constructor builds and configures that manager in dialog and
' add-data mode right after InitializeComponent, so it exists before any status text arrives. The
' load event sets the close icons. DisplayStatus and DisplayUsersec forward text to the manager.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetBase.TELTANORGlobal
Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.DatabaseInterface
Imports TELTANORSystem.ConstantsAndStructures.TELTANORConstants


Public Class frmRetMasterInfo
    ''' <summary>
    ''' Stays Nothing until New runs, so both display methods return early if it is missing.
    ''' </summary>
    Private _SSManager As TELTANORStatusStripManager
    Private _MyLinkNode As LinkNode

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        _SSManager = New TELTANORStatusStripManager(Me, MODE_DIALOG, ADD_DATA)
        With _SSManager
            .SetUpStatusStrips(True, _
                   True, _
                   True, _
                   False, _
                   False, _
                   True, _
                   True, _
                   True, _
                   True, _
                   MODE_DIALOG, _
                   ADD_DATA)

        End With
    End Sub

    Private Sub frmRetMasterInfo_Load(ByVal sender As Object, _
                                      ByVal e As System.EventArgs) Handles MyBase.Load
        SetupIcons()
    End Sub
    Private Sub SetupIcons()
        tsmClose.Image = GetTELTANORIcon("icoEXITS24").ToBitmap
        ' The toolbar button reuses the menu item's image, so both show one icon.
        tsbClose.Image = tsmClose.Image
        ' A menu text "Close" with shortcut display "Alt+F4" gives the tooltip "Close [Alt+F4]".
        tsbClose.ToolTipText = tsmClose.Text & " [" & tsmClose.ShortcutKeyDisplayString & "]"
    End Sub
    Public Sub DisplayStatus(ByVal msg As String)
        ' Logging errors are swallowed so the status strip update below still happens.
        Try
            If STATUSLogging Then
                AppendToSTATUSLog(msg, Me.Name)
            End If
        Catch ex As Exception
        End Try

        Try
            If _SSManager Is Nothing Then Exit Sub
            _SSManager.setStatusMessage(msg)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Unlike DisplayStatus, exceptions from the manager here are not caught.
    ''' </summary>
    Public Sub DisplayUsersec(ByVal msg As String)
        If _SSManager Is Nothing Then Exit Sub
        _SSManager.setUsersecString(msg)
    End Sub

    Public Sub DisplayData()

    End Sub

    ''' <summary>
    ''' The menu item and the toolbar button share this one handler.
    ''' </summary>
    Private Sub tsmClose_Click(ByVal sender As System.Object, _
                               ByVal e As System.EventArgs) Handles tsmClose.Click, tsbClose.Click
        Me.Close()
    End Sub

End Class
