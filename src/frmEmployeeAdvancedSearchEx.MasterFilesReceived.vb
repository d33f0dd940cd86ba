' After a master-file fetch finishes, the event handler loads ten lookup tables one after another
' through QSSXDSProxy: retirement system, ethnic, leave group, job category, location, control
' group, term code, employee type, bargaining unit and report code. For each one it fills the
' shared args dictionary with SetupMF, pulls a DataTable with ReturnMFAsDataTable and stores it
' both in DTR and in a form field. It then renames the leading columns to Value, D and sometimes
' dist, and adds three computed description columns. Some tables also get their codes reformatted
' or padded. Four of the tables are fetched only when their matching request flag is set. The
' handler ends by clearing the global busy flag and marking the master files as received. The
' other members set the toolbar and menu icons and show the form, with the caller as its owner
' when the caller is a Form.
Imports TELTANORSystem.TELTANORNetBase
Imports System.Diagnostics
Imports TELTANORSystem.Databases
Imports TELNEZA.Utilities
Imports System.Linq
Imports System.Collections.Generic

Partial Public Class frmEmployeeAdvancedSearchEx
    Inherits System.Windows.Forms.Form
    Implements IDataForm

    '### CLASS VARIABLES

    '### EVENTS

    Private Sub _XDSCB_DoneGettingMFEx(ByVal sender As Object)


        ' One dictionary carries the settings for every request below. It is cleared before each
        ' SetupMF call so that settings from the previous table do not leak into the next one.
        Dim args As New Dictionary(Of String, Object)
        args.Clear()

        '### RETSYSTEM RECORDS ###

        QSSXDSProxy.SetupMF("PERPAY.M_RET_SYSTEM", "RETSYS1", args, "MrsCode", "No", "YES", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        ' The field list passes the code first and the name second. The renames below assume that
        ' order, setting Columns(0) to Value and Columns(1) to D.
        DTR.Retsysdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_RET_SYSTEM(Nothing), IMasterfileRetriever), _
        EntryPoint._MySocketProxy.ServerDataType, New String() {"MrsCode", "MrsName"})
        ' DataTable is a reference type, so Retsyscdt and the table just stored in DTR are one
        ' object, and every change below shows through both.
        Retsyscdt = DTR.Retsysdt

        With Retsyscdt

            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            ' The short name D is what the expression columns below refer to.
            .Columns(1).ColumnName = "D"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            ' This is an expression column, so the DataTable computes it from Value and D and
            ' recomputes it whenever they change. For example, Value "01" and D "State" give "01 -
            ' State".
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            ' When D is exactly two spaces the description stays blank, as D itself. Otherwise it
            ' is code first, so Value "T1" and D "Teacher" give "T1 - Teacher".
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            ' This is name first with the code in brackets, so the same row gives "Teacher (T1)".
            .Columns.Add(col)

            ' The check guards against a table with no rows collection before the codes are
            ' reformatted.
            If .Rows IsNot Nothing AndAlso .Rows.Count > 0 Then
                For Each rowy As DataRow In .Rows
                    ' DBNull.Value is not Nothing, so a DBNull cell passes this check and reaches
                    ' the formatter as an empty string through ToString.
                    If rowy.Item(0) Is Nothing Then
                        ' do nothing
                    Else
                        ' Each retirement-system code is replaced by
                        ' GetFormattedNumericValue(text, 0, 2). Because the description columns
                        ' are expressions over Value, they show the reformatted code.
                        rowy.Item(0) = modGlobal.GetFormattedNumericValue(rowy.Item(0).ToString(), 0, 2)
                    End If
                Next
            End If

            ' AcceptChanges here comes after the reformatting, so the rewritten codes become the
            ' rows' unchanged baseline.
            .AcceptChanges()

        End With

        '### ETHNIC RECORDS ###
        If Me._ethnicRequested Then
            ' The ethnic table is only fetched from the server when _ethnicRequested is True.
            args.Clear()

            QSSXDSProxy.SetupMF("PERPAY.M_ETHNIC", "ETHNIC1", args, "Code", "No", "Yes", "NO VALUE!", _
            "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            DTR.Ethnicdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_ETHNIC(Nothing), IMasterfileRetriever), _
            EntryPoint._MySocketProxy.ServerDataType, New String() {"Code", "Name"})
        End If
        ' When _ethnicRequested is False, nothing is fetched and this takes whatever table
        ' DTR.Ethnicdt already holds.
        Ethniccdt = DTR.Ethnicdt

        With Ethniccdt

            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            ' AcceptChanges runs before the padding loop below. The padded codes therefore leave
            ' those rows in the Modified state.
            .AcceptChanges()

        End With

        ' The outer Try covers enumerating the rows, and the inner Try covers each row on its own.
        Try
            For Each roww As DataRow In Ethniccdt.Rows
                Try
                    ' CStr throws on a DBNull code, and the inner Catch then skips just that row.
                    ' PadRight(2) turns "5" into "5 ", so Description becomes "5  - Name", while
                    ' codes of two or more characters stay as they are.
                    roww.Item(0) = CStr(roww.Item(0)).PadRight(2)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        '### LEAVEGROUP RECORDS ###
        args.Clear()

        QSSXDSProxy.SetupMF("PERPAY.M_ABT_LV_GROUP", "LG1", args, "LvgCode", "No", "YES", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        ' Leave groups carry a third field, which is renamed dist below.
        DTR.Leavegroupdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_ABT_LV_GROUP(Nothing), IMasterfileRetriever), _
        EntryPoint._MySocketProxy.ServerDataType, New String() {"LvgCode", "LvgName", "LvgDiNo"})
        Leavegroupcdt = DTR.Leavegroupdt

        With Leavegroupcdt

            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            ' Columns(2) is the third requested field, here LvgDiNo.
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()

        End With

        Try
            For Each roww As DataRow In Leavegroupcdt.Rows
                Try
                    ' Leave-group codes are padded to two characters, in the same way as the
                    ' ethnic codes.
                    roww.Item(0) = CStr(roww.Item(0)).PadRight(2)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        ' The processed table is written back to DTR.
        DTR.Leavegroupdt = Leavegroupcdt

        '### JOBCAT RECORDS ###
        args.Clear()

        QSSXDSProxy.SetupMF("PERPAY.M_JOB_CAT", "JOBCAT1", args, "Code", "No", "YES", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        ' Job categories are renamed and given descriptions, but their codes are not padded.
        DTR.Jobcatdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_JOB_CAT(Nothing), IMasterfileRetriever), _
        EntryPoint._MySocketProxy.ServerDataType, New String() {"Code", "Name", "Dist"})
        Jobcatcdt = DTR.Jobcatdt

        With Jobcatcdt

            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()

        End With

        DTR.Jobcatdt = Jobcatcdt

        '### PAYLOC RECORDS ###
        args.Clear()

        ' Location uses "No" as its key field and requests a fourth field, UseFlag. That field
        ' keeps its own name as column 3 because only columns 0 to 2 are renamed.
        QSSXDSProxy.SetupMF("PERPAY.LOCATION", "LOC1", args, "No", "No", "YES", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        DTR.Paylocdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.LOCATION(Nothing), IMasterfileRetriever), _
        EntryPoint._MySocketProxy.ServerDataType, New String() {"No", "Name", "DiNo", "UseFlag"})
        Payloccdt = DTR.Paylocdt


        With Payloccdt
            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"

            ' Add Dist field
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '    ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '    ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()
        End With

        DTR.Paylocdt = Payloccdt

        '### CONTROLGRP RECORDS ###
        args.Clear()

        ' Control groups are keyed on McgGroup and, like the other tables, carry a third field
        ' renamed to dist.
        QSSXDSProxy.SetupMF("PERPAY.M_CONTROL_GROUP", "CTRLGRP1", args, "McgGroup", "No", "YES", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        DTR.Controlgrpdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_CONTROL_GROUP(Nothing), IMasterfileRetriever), _
        EntryPoint._MySocketProxy.ServerDataType, New String() {"McgGroup", "McgName", "McgDiNo"})
        Controlgrpcdt = DTR.Controlgrpdt

        With Controlgrpcdt
            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()
        End With

        Try
            For Each roww As DataRow In Controlgrpcdt.Rows
                Try
                    ' Control-group codes are padded to four characters, so "A1" becomes "A1  "
                    ' and the descriptions follow.
                    roww.Item(0) = CStr(roww.Item(0)).PadRight(4)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        DTR.Controlgrpdt = Controlgrpcdt

        '### TERMCODE RECORDS ###
        args.Clear()

        QSSXDSProxy.SetupMF("PERPAY.M_TERM_CODE", "TERMCODE1", args, "Code", "No", "YES", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
        ' Term codes request Code, Name and Dist, in that order, to match the renames below.
        DTR.Termcodedt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_TERM_CODE(Nothing), IMasterfileRetriever), _
        EntryPoint._MySocketProxy.ServerDataType, New String() {"Code", "Name", "Dist"})
        Termcodecdt = DTR.Termcodedt


        With Termcodecdt
            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()

        End With


        Try
            For Each roww As DataRow In Termcodecdt.Rows
                Try
                    ' Term codes are padded to two characters.
                    roww.Item(0) = CStr(roww.Item(0)).PadRight(2)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        DTR.Termcodedt = Termcodecdt

        '### EMPTYPE RECORDS ###
        If Me._empTypeRequested Then
            ' Employee types are only fetched when _empTypeRequested is True.
            args.Clear()

            QSSXDSProxy.SetupMF("PERPAY.M_EMP_TYPE", "EMPTYPE1", args, "Code", "No", "Yes", "NO VALUE!", _
            "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            DTR.Emptypedt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_EMP_TYPE(Nothing), IMasterfileRetriever), _
            EntryPoint._MySocketProxy.ServerDataType, New String() {"Code", "Name", "Dist"})
        End If
        ' When _empTypeRequested is False, this reuses the table already held in DTR.Emptypedt.
        Emptypecdt = DTR.Emptypedt

        With Emptypecdt
            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            .Columns(2).ColumnName = "dist"


            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()

        End With

        Try
            For Each roww As DataRow In Emptypecdt.Rows
                Try
                    ' Employee-type codes are padded to two characters.
                    roww.Item(0) = CStr(roww.Item(0)).PadRight(2)
                Catch ex As Exception

                End Try
            Next
        Catch ex As Exception

        End Try

        DTR.Emptypedt = Emptypecdt

        '### barg records ###
        If Me._bargainingUnitRequested Then
            ' Bargaining units are only fetched when _bargainingUnitRequested is True. Their codes
            ' are not padded afterwards.
            args.Clear()

            QSSXDSProxy.SetupMF("PERPAY.M_BARG_UNIT", "BARGAININGUNIT1", args, "Code", "No", "Yes", "NO VALUE!", _
            "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            DTR.Bargunitdt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_BARG_UNIT(Nothing), IMasterfileRetriever), _
            EntryPoint._MySocketProxy.ServerDataType, New String() {"Code", "Name", "Dist"})
        End If
        ' When _bargainingUnitRequested is False, this takes the table already in DTR.Bargunitdt.
        Bargunitcdt = DTR.Bargunitdt
        With Bargunitcdt
            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()

        End With


        DTR.Bargunitdt = Bargunitcdt

        '### REPORTCODE RECORDS ###
        If Me._reportCodeRequested Then
            ' Report codes are only fetched when _reportCodeRequested is True. Their codes are not
            ' padded.
            args.Clear()
            QSSXDSProxy.SetupMF("PERPAY.M_REPORT_CODE", "REPORTCODE1", args, "Code", "No", "Yes", "NO VALUE!", _
        "Yes", "Yes", "NO VALUE!", "Yes", "Yes", "NO VALUE!", "")
            DTR.Reportcodedt = QSSXDSProxy.ReturnMFAsDataTable(args, CType(New PERPAY.M_REPORT_CODE(Nothing), IMasterfileRetriever), _
            EntryPoint._MySocketProxy.ServerDataType, New String() {"Code", "Name", "Dist"})
        End If
        ' When _reportCodeRequested is False, this takes the table already in DTR.Reportcodedt.
        Reportcodecdt = DTR.Reportcodedt
        With Reportcodecdt
            ' change Code and Name to Value and Description
            .Columns(0).ColumnName = "Value"
            .Columns(1).ColumnName = "D"
            .Columns(2).ColumnName = "dist"

            ' add normal descriptions
            Dim col As New DataColumn("Description", GetType(String), "Value + ' - ' + D")
            .Columns.Add(col)

            ' add code-order descriptions
            col = New DataColumn("Description_c", GetType(String), "IIf(D = '  ', D, Value + ' - ' + D)")
            .Columns.Add(col)

            ' add name-order descriptions
            col = New DataColumn("Description_n", GetType(String), "IIf(D = '  ', D, D + ' (' + Value + ')')")
            .Columns.Add(col)

            .AcceptChanges()

        End With

        DTR.Reportcodedt = Reportcodecdt

        ' These steps run only after every table above has been processed. They release the global
        ' busy flag and record on the form that the lookups are loaded.
        modGlobal.__XDSBusy = False
        Me._MasterfilesReceived = True
        ' DoEvents lets the message queue process pending window messages before the handler
        ' returns.
        Application.DoEvents()

    End Sub

    '### METHODS
    Private Sub AddNumbers(ByVal ParamArray x() As Int32)
        Dim last As String = CStr(1) + "2"
    End Sub

    ''' <summary>
    ''' Each toolbar button gets an icon from GetTELTANORIcon, converted to a Bitmap. The button and
    ''' its menu item in SetUpMenuIcons use the same icon base name with a different numeric suffix.
    ''' </summary>
    Private Sub SetupToolbar()
        With Me
            .tsbExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS24").ToBitmap
            .tsbClearFields.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE24").ToBitmap
            .tsbPerformSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR24").ToBitmap
            .tsbSaveSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ24").ToBitmap
            .tsbDeleteSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE24").ToBitmap
            .tsbSortByCode.Image = TELTANORGlobal.GetTELTANORIcon("icoORDERAS24").ToBitmap
            .tsbSortByName.Image = TELTANORGlobal.GetTELTANORIcon("icoFONTSML24").ToBitmap
            .tsbPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN24").ToBitmap
        End With
    End Sub

    ''' <summary>
    ''' The menu items mirror the toolbar buttons one for one. They use the icon names ending in 16.
    ''' </summary>
    Private Sub SetUpMenuIcons()
        With Me
            .tsmExit.Image = TELTANORGlobal.GetTELTANORIcon("icoEXITS16").ToBitmap
            .tsmClearFields.Image = TELTANORGlobal.GetTELTANORIcon("icoERASE16").ToBitmap
            .tsmPerformSearch.Image = TELTANORGlobal.GetTELTANORIcon("icoBINOCULR16").ToBitmap
            .tsmSaveSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoDISJ16").ToBitmap
            .tsmDeleteSettings.Image = TELTANORGlobal.GetTELTANORIcon("icoDELETE16").ToBitmap
            .tsmSortByCode.Image = TELTANORGlobal.GetTELTANORIcon("icoORDERAS16").ToBitmap
            .tsmSortByName.Image = TELTANORGlobal.GetTELTANORIcon("icoFONTSML16").ToBitmap
            .tsmPrintScreen.Image = TELTANORGlobal.GetTELTANORIcon("icoPRINTSCREEN16").ToBitmap
        End With
    End Sub

    ''' <summary>
    ''' When cleanBeforeShowing is True, ClearForm runs before the form is shown.
    ''' </summary>
    Friend Sub ShowForm(ByVal sender As Object, ByVal cleanBeforeShowing As Boolean)
        If cleanBeforeShowing Then Me.ClearForm()
        ' TryCast returns Nothing when sender is not a Form, and that sends the flow to the
        ' owner-less Show below.
        _callerForm = TryCast(sender, Form)
        If _callerForm IsNot Nothing Then
            ' Passing the caller to Show makes it the owner of this form.
            Me.Show(_callerForm)

            ' The selection is only restored when the saved index fits within the list. With 3
            ' items, index 2 is selected and index 3 is skipped.
            If tscmbSavedSearches.Items.Count > 0 _
            AndAlso tscmbSavedSearches.Items.Count >= (_LastSelectedSearchIdx + 1) Then
                Try
                    ' An index the combo box rejects raises an exception, which is caught below so
                    ' that showing the form still succeeds.
                    tscmbSavedSearches.SelectedIndex = _LastSelectedSearchIdx
                Catch ex As Exception
                    ' Debug.Print is compiled only into builds with DEBUG defined, so release
                    ' builds stay silent here.
                    Debug.Print("Problem selecting saved search item {0}.  Err msg: {1}", _LastSelectedSearchIdx, ex.Message)
                End Try
            End If
        Else
            ' With no Form as the caller, the form is shown without an owner and the saved-search
            ' selection is left as it is.
            Me.Show()
        End If
    End Sub
End Class
