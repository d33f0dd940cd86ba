' Handles clicks on the main form's developer and diagnostic menu items: opening the help manual,
' opening data forms for specific master-file nodes, and toggling, viewing and deleting the server
' call log and the status log. The two logging toggles keep their on/off state in the menu item's
' own caption, so the caption text and the logging flag must always change together.
' UpdateStatusLogMenu puts the status log's current size into the caption of its view menu item.
Imports TELTANOR.Utilities
Imports TELTANOR.Utilities.Validators
Imports TELTANORSystem.GUI.Controls
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.TELTANORNetDatabases
Imports TELTANORSystem.GUI
Imports TELTANORSystem.TELTANORNetBase.TELTANORClass
Imports ClientDatabase.VB6ClientTables

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Methods"
    Private Delegate Sub LaunchEmpSearchHelpDelegate(ByVal sender As Object, ByVal e As System.EventArgs)


    ''' <summary>
    ''' This is the system help to be loaded when user activates the HP
    ''' and ? on any screen by pressing F1 key or clicking the
    ''' system help control
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    Private Sub tsmHelp_MTUS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmHelp_MTUS.Click
        Try
            ' Any failure to open the help manual is reported to the user.
            TELTANORSystem.TELTANORNetBase.TELTANORClass.HelpAddRequest(TELTANORSystem.TELTANORNetBase.TELTANORClass.HelpDialogModeNET.HelpDialog, TELTANORSystem.TELTANORNetBase.TELTANORClass.HelpManualsNET.MTUSManual, "hrcart", TELTANORSystem.TELTANORNetBase.TELTANORClass.HelpKeyTypeNET.IndexingKey)
        Catch ex As Exception
            System.Windows.Forms.MessageBox.Show(Me, "Unable to open the help manual." & vbCrLf & ex.Message, "Help", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub tsmPERSDataX_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmPERSDataX.Click
        ' Looks up the OP02 node by master file ID and hands it to the form, unlike the OP42
        ' handler below, which builds its node by hand.
        Dim MyOP02 As LinkNode = getLinkNodeFromMasterFileID("OP02")
        Dim frm As frmPERSData_Developer
        If SelectedEmployee.SSN Is Nothing Then
            'this can happen if they haven't opened any employee but have used F9 to search for an employee.
            If cmbRecentlyViewed1.Items.Count > 0 Then
                cmbRecentlyViewed1.SelectedIndex = cmbRecentlyViewed1.Items.Count - 1
            End If
        End If
        ' The form opens whether or not an employee was selected; with no SSN and an empty
        ' recently viewed list, nothing is selected first.
        frm = New frmPERSData_Developer()
        frm.MyLinkNode = MyOP02
        frm.Show()
    End Sub


    Private Sub CARDLXMLToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CARDLXMLToolStripMenuItem.Click
        ' Every property is set here rather than read from the master file, so the node reaches
        ' LoadDataFormForNodes writable and enabled, whatever the stored settings say.
        Dim MyOP42 As New LinkNode

        MyOP42.SecurityFlag = "W"
        MyOP42.Text = "OP42"
        MyOP42.TitleBarDescription = "Why are you looking up here?"
        MyOP42.Writable = True
        MyOP42.Description = "XML Download that includes Pre-Payroll"
        MyOP42.Enabled = True

        MyOP42.MasterFileID = "OP42"
        MyOP42.ModuleOrTaskFlag = "M"
        MyOP42.ModuleOrTaskName = "OP42"

        'I am using these color to easily tell that the node was created from this action like a watermark.
        MyOP42.BackColor = Color.Yellow
        MyOP42.ForeColor = Color.Red

        LoadDataFormForNodes(MyOP42)
    End Sub


    Private Sub tsmViewServerCallLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmViewServerCallLog.Click
        ViewCallLogInNotepad()
    End Sub

    Private Sub tsmTurnOnServerCallLogging_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmTurnOnServerCallLogging.Click
        ' The caption holds the toggle state: only the exact "Turn On" text switches logging on,
        ' and any other caption, including the ON message, switches it off, so changing the off
        ' caption elsewhere would make the first click turn logging off.
        Select Case tsmTurnOnServerCallLogging.Text
            Case "Turn On Server Call Logging"
                CallLogging = True
                tsmTurnOnServerCallLogging.Text = "Server Call Logging is ON.  Click to turn it OFF."
            Case Else
                CallLogging = False
                tsmTurnOnServerCallLogging.Text = "Turn On Server Call Logging"
        End Select

    End Sub

    Private Sub tsmDeleteServerCallLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteServerCallLog.Click
        DeleteCallLog()
    End Sub

    Private Sub tsmTurnOnStatusLogging_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles tsmTurnOnStatusLogging.Click

        ' Same caption-driven toggle as server call logging, driving STATUSLogging instead.
        Select Case tsmTurnOnStatusLogging.Text
            Case "Turn On Status Logging"
                STATUSLogging = True
                tsmTurnOnStatusLogging.Text = "Status Logging is ON.  Click to turn it OFF."
            Case Else
                STATUSLogging = False
                tsmTurnOnStatusLogging.Text = "Turn On Status Logging"
        End Select

    End Sub

    Private Sub tsmViewStatusLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmViewStatusLog.Click
        ViewSTATUSLogInNotepad()
    End Sub

    Private Sub tsmDeleteStatusLog_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsmDeleteStatusLog.Click
        DeleteSTATUSLog()
    End Sub

    ''' <summary>
    ''' Updates the text of the menu item for View the Status Log.
    ''' </summary>
    Friend Sub UpdateStatusLogMenu()
        Dim sFile As String = STATUSLogPath()
        Dim FileSize As Int64
        ' Any error while reading the file is swallowed and leaves FileSize at zero, so the
        ' caption then reports 0 bytes rather than failing.
        Try
            If My.Computer.FileSystem.FileExists(sFile) Then
                Dim fi As System.IO.FileInfo
                fi = My.Computer.FileSystem.GetFileInfo(sFile)
                FileSize = fi.Length
            Else
                ' A missing file gets its own caption and skips the size text entirely.
                tsmViewStatusLog.Text = "Status Log not found"
                Exit Sub
            End If
        Catch ex As Exception

        End Try
        Try
            ' Formats with thousands separators and singular wording: 1234 gives "View the Status
            ' Log (1,234 bytes)", 1 gives "(1 byte)". IIf returns Object, hence the ToString.
            tsmViewStatusLog.Text = "View the Status Log (" & Format(FileSize, "#,##0") & IIf(FileSize = 1, " byte)", " bytes)").ToString
        Catch ex As Exception

        End Try
    End Sub


#End Region

End Class
