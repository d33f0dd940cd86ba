Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.Databases
Imports TELTANORSystem.Databases.PERPAY
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures
Namespace EANewManager
''' <summary>
''' Collection of payment records mirrored in a DataTable, one row per record, so DataTable sorting
''' can reorder the collection.
''' </summary>
Public Class PAY_PAYMENT_RECORDS
    Inherits CCollection

    Private _DM As DataManager.DataManager

#Region "Enum SortType"
    Public Enum SortType
        None = 0
        Basic = 1
        Method1 = 2
        Method2 = 3
    End Enum
#End Region

#Region "Dataset"
    Private _dsPRDataset As New DataSet("PRDataset")
    Private _dtPayPayment As New DataTable("PayPayment")
    Private _propInfo As System.Reflection.PropertyInfo()
    Dim _district As String
    Dim _PP02PXDATA() As String
    Dim _PP02PXDATA_GLOBAL() As String
    Dim _PP02PXDATA_DISTRICT() As String
    Dim _SortMethod As SortType
#End Region

    ''' <summary>
    ''' Shared, so it is True while any instance is inside SaveData.
    ''' </summary>
    Public Shared ReadOnly Property IsBusy() As Boolean
        Get
            Return _IsBusy
        End Get
    End Property
    Default Public Overloads ReadOnly Property Item(ByVal Index As Integer) As PAY_PAYMENT_RECORD
        Get
            Return CType(BaseItem(Index), PAY_PAYMENT_RECORD)
        End Get
    End Property
    Default Public Overloads ReadOnly Property Item(ByVal Key As String) As PAY_PAYMENT_RECORD
        Get
            Return CType(BaseItem(Key), PAY_PAYMENT_RECORD)
        End Get
    End Property


    Public Sub New()
        Dim aType As Type
        _DM = New DataManager.DataManager
        aType = GetType(PAY_PAYMENT_RECORD)
        _propInfo = aType.GetProperties
        For kk As Integer = 0 To _propInfo.Length - 1
            ' One column per record property, added in _propInfo order. Sort(String) reads row
            ' values back by the same index.
            _dtPayPayment.Columns.Add(_propInfo(kk).Name, _
                    System.Type.GetType(_propInfo(kk).PropertyType.FullName()))
        Next
        _dsPRDataset.Tables.Add(_dtPayPayment)

    End Sub

#Region "Add/GetData"
    Public Overloads Sub Add(ByRef objPAY_PAYMENT_RECORD As PAY_PAYMENT_RECORD)
        BaseAdd(objPAY_PAYMENT_RECORD, Nothing, Nothing, Nothing)
    End Sub

    Public Function GetData(ByVal DISSNKey As String, ByVal FY As String, _
            ByVal ExcludeLumpRate As Boolean) As Boolean
        Dim objPAY_PAYMENT_RECORD As PAY_PAYMENT_RECORD
        Dim objPAY_PAYMENT_RECORDS_REQUEST_BUFFER As New PAY_PAYMENT_RECORDS_REQUEST_BUFFER(DISSNKey, FY, _
                                        IIf(ExcludeLumpRate, "Y", "N").ToString)
        Dim objMC As New DataManager.MESSAGE_COMMAND
        objMC.SearchSocket = _MySocketProxy
        objMC.RequestBuffer = objPAY_PAYMENT_RECORDS_REQUEST_BUFFER.ToString
        objMC.MessageCommand = "04"
        objMC.MessageOption = "48"
        objMC.RecordSize = PAY_PAYMENT_RECORD.BUFFERSIZE
        _DM.SetServerCommand(objMC)

        Dim strBuffer() As String
        Dim Success As Boolean = False
        strBuffer = Nothing
        ' The first two characters of the key are the district code compared with the sort
        ' entries. A key shorter than 2 characters throws here, before the Try, so the caller gets
        ' the exception instead of False.
        _district = DISSNKey.Substring(0, 2)
        Try
            ' The collection and the table are emptied together, so they stay in step row for row.
            Clear()
            If Not _dsPRDataset.Tables(0) Is Nothing Then
                _dsPRDataset.Tables(0).Rows.Clear()
            End If
            ' Success is set before the query. An empty reply, a failed query or a wrong record
            ' size all return True with an empty list. Only an exception returns False.
            Success = True
            If _DM.ExecuteQueryCommand(strBuffer) AndAlso Not strBuffer Is Nothing _
                    AndAlso strBuffer.Length > 0 Then
                ' Only the first record's length is checked against the expected size for the
                ' server's data type. If it differs, nothing is loaded.
                If strBuffer(0).Length = D_PAY_PAYMENT.GetSize(_MySocketProxy.ServerDataType) Then
                    RowIndex = 0
                    For Each sItem As String In strBuffer
                        objPAY_PAYMENT_RECORD = New PAY_PAYMENT_RECORD(sItem)
                        Add(objPAY_PAYMENT_RECORD)
                        InsertDatatableRow(objPAY_PAYMENT_RECORD)
                        RowIndex += 1
                    Next
                End If
            End If
        Catch ex As Exception
            Success = False
        Finally
            objPAY_PAYMENT_RECORD = Nothing
        End Try
        Return Success

    End Function
#End Region

#Region "Sort - A1 - Using Databse command to order data"
    'Using Databse command to order data
    Public Sub Sort(ByVal sortMethod As SortType)
        Dim sCommand As New System.Text.StringBuilder
        _SortMethod = sortMethod
        ' None is stored as the current method, but the existing order is kept.
        If sortMethod = SortType.None Then
            Exit Sub
        End If
        Dim sortRateRule As String = ""
        Dim sortSpepRule As String = ""
        Dim sortPtRule As String = ""
        Dim sortPsRule As String = ""
        'get sorting fields from database, extract user setting in PP02PNDATA_GLOBAL & PP02PXDATA_DISTRICT
        If _SortMethod = SortType.Method1 Or _SortMethod = SortType.Method2 Then
            'sorting fields from database, extract user setting in PP02PNDATA_GLOBAL & PP02PXDATA_DISTRICT
            If (_PP02PXDATA Is Nothing OrElse _PP02PXDATA.Length = 0) Then SHARED_CLASS.GetPP02PXDATA(_PP02PXDATA)
            Dim _numPP02PNDATA_GLOBAL As Integer = 0
            Dim _numPP02PNDATA_DISTRICT As Integer = 0
            Dim _idx As String = ""
            _PP02PXDATA_DISTRICT = Nothing
            'extract user setting in PP02PNDATA_GLOBAL & PP02PXDATA_DISTRICT
            For ctr As Integer = 0 To _PP02PXDATA.Length - 1
                'get sorting index
                _idx = _PP02PXDATA(ctr).Substring(5, 2)
                If _idx = "00" Then
                    'store global sort data
                    ReDim Preserve _PP02PXDATA_GLOBAL(_numPP02PNDATA_GLOBAL)
                    _PP02PXDATA_GLOBAL(_numPP02PNDATA_GLOBAL) = _PP02PXDATA(ctr)
                    _numPP02PNDATA_GLOBAL += 1
                ElseIf _idx = _district Then
                    'store district PP02PXDATA sort data
                    ReDim Preserve _PP02PXDATA_DISTRICT(_numPP02PNDATA_DISTRICT)
                    _PP02PXDATA_DISTRICT(_numPP02PNDATA_DISTRICT) = _PP02PXDATA(ctr)
                    _numPP02PNDATA_DISTRICT += 1
                End If
            Next
            ' - get user order - H-Hour/F-Fix/L-Lump sum [Pay Rate order]
            sortRateRule = GetSortRule("RATE")
            ' - get user order - B-Betrag/S -- Stunden [Special Pay Basic Unit]
            sortSpepRule = GetSortRule("SPEP")
            ' - get user order - Reazeios Vencimento [Pay Type order]
            sortPtRule = GetSortRule("PT  ")
            ' - get user order - Pay Table order
            sortPsRule = GetSortRule("PS  ")
        End If
        'Sort Method Option 1 - Default order ['Fix' -> 'Lump' -> 'Hour'], [ Pay Rate ],[ Beginning (Path) Date ],[ Ending (Path) Date ]
        'Sort Method Option 2 - Default order [Pay Table] [Pay Rate ], [Pay Type],[ Beginning (Path) Date ],[ Ending (Path) Date ]
        Select Case _SortMethod
            Case SortType.Basic
                'point 1: sort member data by ->Pay Type ->Value: (Ascending) -> [order A-Z]
                'point 2: sort member data by ->Pay Rate value: ['H'-> Hour ]['L' -> Lumpsum][....]
                'point 3: sort Beginning date value From Paypayment file field ->[PayrollBeg] value
                'point 4: sort Ending date value From Paypayment file field ->[PayrollEnd] value
                sCommand.Append("Active Asc, PayType Asc, PayrollBeg Asc, PayrollEnd Asc, Rate Desc")
            Case SortType.Method1
                'sort member data: point 1: sort member data by ->Pay Type value: (Ascending) -> [order A-Z]
                'point 1.1: sort member data by ->Pay Type value : using 4 digit order specified in 
                'PP02PNDATA or PP02PXDATA file.
                If Not sortPtRule = String.Empty Then
                    'extract sort pay type data to new pay type array string
                    'each member of pay type array has four digit order number
                    Dim payType As String = sortPtRule
                    Dim payTypeArray() As String = SplitStringIntoFixedSizeStringArray(payType, 8)
                    Dim payTypeResult() As String = Nothing
                    For ctr As Integer = 0 To payTypeArray.Length - 1
                        ' Each chunk is rewritten from "tttt ooo" to "ooo tttt" so a plain string
                        ' sort orders by the three-digit order number. For example, "AB12 003"
                        ' becomes "003 AB12", and Substring(4, 4) below gives back "AB12".
                        payTypeArray(ctr) = payTypeArray(ctr).Substring(5, 3) + " " + payTypeArray(ctr).Substring(0, 4)
                    Next
                    System.Array.Sort(payTypeArray)
                    'rearrange sorting pay type member to array payTypeResult()
                    For ctr As Integer = 0 To payTypeArray.Length - 1
                        ReDim Preserve payTypeResult(ctr)
                        payTypeResult(ctr) = payTypeArray(ctr).Substring(4, 4)
                    Next
                    If payTypeResult.Length > 0 Then
                        'set field priority
                        SetFieldPriority("PayType", payTypeResult)
                        sCommand.Append("PayType Asc")
                    End If
                End If
                ' point 2: sort member data by ->Pay Rate value: ['H'-> Hour ]['L' -> Lumpsum][....]
                If Not sortRateRule = String.Empty Then
                    If sCommand.Length > 0 Then sCommand.Append(", ")
                    'sort Rate value
                    If sortRateRule = "H" Then
                        sCommand.Append("Rate Desc")
                    Else
                        sCommand.Append("Rate Asc")
                    End If
                End If
                'point 3: sort period date - beginning and ending date value
                'Option 1 - Default order - ['Fix' -> 'Lumpsum' -> 'Hour'],[Pay Rate],[Beginning (Path) Date ],[Ending (Path) Date ]
                'Beginning date value From Paypayment file field ->[PayrollBeg] value  - sort from latest to earliest
                'Ending date value  From Paypayment file field ->[PayrollEnd] value    
                If Not sortSpepRule = String.Empty Then
                    If sCommand.Length > 0 Then sCommand.Append(", ")
                    ' "F" puts the latest periods first; any other value puts the earliest first.
                    If sortSpepRule = "F" Then
                        sCommand.Append("PayrollBeg Desc, PayrollEnd Desc")
                    Else
                        sCommand.Append("PayrollBeg Asc, PayrollEnd Asc")
                    End If
                End If
            Case SortType.Method2
                'sort member data: point 1: sort member data by ->Reazeios Vencimento value: (Ascending) -> [order A-Z]
                'sort member data: point 1: sort member data by ->Pay Type value: (Ascending) -> [order A-Z]
                If Not sortPsRule = String.Empty Then
                    Dim PaySchedule As String = sortPsRule
                    Dim PayScheduleArray() As String = SplitStringIntoFixedSizeStringArray(PaySchedule, 10)
                    Dim PayScheduleResult() As String = Nothing
                    For ctr As Integer = 0 To PayScheduleArray.Length - 1
                        ' Same idea with 10-character chunks: chars 0-5 are the schedule and chars
                        ' 7-9 the order number. "ooo ssssss" sorts by order, and Substring(4, 6)
                        ' recovers the schedule.
                        PayScheduleArray(ctr) = PayScheduleArray(ctr).Substring(7, 3) + " " + PayScheduleArray(ctr).Substring(0, 6)
                    Next
                    System.Array.Sort(PayScheduleArray)
                    'rearrange sorting pay type member to array PayScheduleResult()
                    For ctr As Integer = 0 To PayScheduleArray.Length - 1
                        ReDim Preserve PayScheduleResult(ctr)
                        PayScheduleResult(ctr) = PayScheduleArray(ctr).Substring(4, 6)
                    Next
                    If PayScheduleResult.Length > 0 Then
                        'set field priority
                        SetFieldPriority("PaySchedule", PayScheduleResult)
                        sCommand.Append("PaySchedule Asc")
                    End If
                End If
                    'Sort Method Option 2Sort Method Option 2 - Default order [Pay Rate ], [Pay Table ], [Pay Type],
                    '[ Beginning (Path) Date ],[ Ending (Path) Date ]
                    ' point 2: sort member data by ->Pay Rate value: ['H'-> Hour ]['L' -> Lumpsum][....]
                    If Not sortRateRule = String.Empty Then
                        If sCommand.Length > 0 Then sCommand.Append(", ")
                        'sort Rate value
                        If sortRateRule = "H" Then
                            sCommand.Append("Rate Desc")
                        Else
                            sCommand.Append("Rate Asc")
                        End If
                    End If
                    'point 3: sort period date - beginning and ending date value
                    'Option 1 - Default order - ['Fix' -> 'Lumpsum' -> 'Hour'],[Pay Rate],[Beginning (Path) Date ],[Ending (Path) Date ]
                    'Beginning date value From Paypayment file field ->[PayrollBeg] value  - sort from latest to earliest
                    'Ending date value  From Paypayment file field ->[PayrollEnd] value    
                    If Not sortSpepRule = String.Empty Then
                        If sCommand.Length > 0 Then sCommand.Append(", ")
                        If sortSpepRule = "F" Then
                            sCommand.Append("PayrollBeg Desc, PayrollEnd Desc")
                        Else
                            sCommand.Append("PayrollBeg Asc, PayrollEnd Asc")
                        End If
                    End If
        End Select
        ' If no rule produced a sort key, the records keep their current order.
        If sCommand.Length > 0 Then Sort(sCommand.ToString)
    End Sub

    'get sort data by section 
    Private Function GetSortRule(ByVal optionRule As String) As String
        Dim sortRule As String = ""
        Dim i, j As Integer
        Dim temp As String = ""
        'find sort rule in specify district
        If Not _PP02PXDATA_DISTRICT Is Nothing Then
            For i = 0 To _PP02PXDATA_DISTRICT.Length - 1
                temp = _PP02PXDATA_DISTRICT(i).Substring(0, 4)
                If temp = optionRule Then
                    sortRule = _PP02PXDATA_DISTRICT(i).Substring(8)
                    Exit For
                End If
            Next
        End If
        'find sort rule in default
        If Not _PP02PXDATA_GLOBAL Is Nothing Then
            If sortRule = String.Empty Then
                For j = 0 To _PP02PXDATA_GLOBAL.Length - 1
                    temp = _PP02PXDATA_GLOBAL(j).Substring(0, 4)
                    If temp = optionRule Then
                        sortRule = _PP02PXDATA_GLOBAL(j).Substring(8)
                        Exit For
                    End If
                Next
            End If
        End If
        Return sortRule
    End Function

    Private Sub SetFieldPriority(ByVal _fieldName As String, ByVal ParamArray _payType() As String)
        If _dsPRDataset Is Nothing Then Exit Sub
        If _dsPRDataset.Tables(0) Is Nothing Then Exit Sub
        If _dsPRDataset.Tables(0).Rows.Count = 0 Then Exit Sub
        Dim needUpdate As Boolean = False
        For row As Integer = 0 To _dsPRDataset.Tables(0).Rows.Count - 1
            needUpdate = False
            ' Only String values are rewritten. DBNull or other types fall through untouched.
            Dim obj As Object = _dsPRDataset.Tables(0).Rows(row)(_fieldName)
            Dim value As String = TryCast(obj, String)
            If Not value Is Nothing Then 'pay type
                If value = " " Or value = String.Empty Then
                    ' A blank value gets the marker for the index one past the end of the list, so
                    ' it sorts with the highest priority number given.
                    value = " ~" + _payType.Length.ToString + "~ "
                    needUpdate = True
                Else
                    Dim vTemp As Integer = -1
                    For searchPT As Integer = 0 To _payType.Length - 1
                        If value.Trim = _payType(searchPT).Trim Then
                            vTemp = searchPT
                            Exit For
                        End If
                    Next
                    If Not vTemp = -1 Then
                        ' The value is prefixed with " ~n~", where n is its position in the
                        ' priority list. This makes the "PayType Asc" or "PaySchedule Asc" sort
                        ' follow the configured order, not A-Z. Values not in the list are left
                        ' unchanged.
                        value = " ~" + vTemp.ToString.PadLeft(_payType.Length.ToString.Length, "0"c) + "~" + value
                        needUpdate = True
                    End If
                End If
                If needUpdate Then _dsPRDataset.Tables(0).Rows(row)(_fieldName) = value
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the collection from the table rows in sorted order. New record objects replace the
    ''' old ones, and rows keep any priority markers; only the copies are stripped.
    ''' </summary>
    Public Sub Sort(ByVal sortExpression As String)
        If Not _dsPRDataset.Tables(0) Is Nothing Then
            If _dsPRDataset.Tables(0).Rows.Count = 0 Then Exit Sub
            'sorting datatable rows
            Dim sortedRows() As DataRow = _dsPRDataset.Tables(0).Select("", sortExpression)
            ' Select with an empty filter returns all rows. Nothing is cleared when it returns
            ' none.
            If sortedRows.Length > 0 Then
                'clear data
                Clear()
                Dim aType As Type = GetType(PAY_PAYMENT_RECORD)
                For rowCtr As Integer = 0 To sortedRows.Length - 1
                    Dim objPAY_PAYMENT_RECORD As New PAY_PAYMENT_RECORD
                    For colCtr As Integer = 0 To _propInfo.Length - 1
                        ' Columns are read by index. This depends on the table columns having been
                        ' created in _propInfo order in New.
                        Dim value As Object = sortedRows(rowCtr)(colCtr)
                        If _propInfo(colCtr).Name.ToUpper = "PAYTYPE" _
                                Or _propInfo(colCtr).Name.ToUpper = "PAYSCHEDULE" Then
                            Dim temp As String = value.ToString
                            Dim trimTemp As String = ""
                            ' Only a leading " ~n~" marker is removed. A blank value marked " ~n~ "
                            ' comes back as a single space.
                            If temp.StartsWith(" ~") AndAlso temp.IndexOf("~", 2) <> -1 Then
                                trimTemp = temp.Substring(0, temp.IndexOf("~", 2) + 1)
                                value = temp.Substring(trimTemp.Length)
                            End If
                        End If
                        aType.InvokeMember(_propInfo(colCtr).Name, _
                                       System.Reflection.BindingFlags.SetProperty, Nothing, objPAY_PAYMENT_RECORD, New Object() {value})
                    Next
                    Add(objPAY_PAYMENT_RECORD)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies every property into a new row by name, so each collection entry has a matching table
    ''' row for sorting.
    ''' </summary>
    Private Sub InsertDatatableRow(ByRef _PayPayment As PAY_PAYMENT_RECORD)
        Dim aType As Type
        Dim tempObj As Object
        aType = GetType(PAY_PAYMENT_RECORD)
        Dim drRow As DataRow
        drRow = _dsPRDataset.Tables(0).NewRow()
        For Ctr As Integer = 0 To _propInfo.Length - 1
            tempObj = aType.InvokeMember(_propInfo(Ctr).Name, _
                    System.Reflection.BindingFlags.GetProperty, Nothing, _PayPayment, Nothing)
            drRow(_propInfo(Ctr).Name) = tempObj
        Next
        _dsPRDataset.Tables(0).Rows.Add(drRow)
    End Sub

#End Region

#Region "SaveData"
    Private Function GetSaveString(ByVal theDI0SSN As String, ByVal theFY As String, _
            ByVal writeAudit As String, ByVal formID As String) As String
        Dim saveString As New System.Text.StringBuilder
        Dim paymentCount As Integer = Me.Count
        With saveString
            .Append(theDI0SSN)
            .Append(theFY)
            ' Two-digit record count. More than 99 records gives three digits and shifts the rest
            ' of the buffer.
            .Append(Format(Me.Count, "00"))
            .Append(GetFixedLengthString(writeAudit, 1, " "c, True))
            .Append(GetFixedLengthString(formID, 4, " "c, True))

            Dim objPAY_PAYMENT_RECORD As PAY_PAYMENT_RECORD
            For i As Integer = 0 To paymentCount - 1
                objPAY_PAYMENT_RECORD = Me.Item(i)
                If Not objPAY_PAYMENT_RECORD Is Nothing Then
                    .Append(objPAY_PAYMENT_RECORD.ToString)
                    If objPAY_PAYMENT_RECORD.UpdateMode <> "A" Then
                        ' New records ("A") are sent with sequence number 00; others carry their
                        ' own number.
                        .Append(Format(objPAY_PAYMENT_RECORD.SeqNo, "00"))
                    Else
                        .Append("00")
                    End If

                    .Append(objPAY_PAYMENT_RECORD.UpdateMode)
                End If
            Next
            ' The buffer always ends with 50 spaces after the last record.
            .Append(Space(50))
        End With
        Return saveString.ToString()
    End Function

    Public Function SaveData(ByRef SearchSocket As TELTANORSocketProxy, _
            ByVal theDI0SSN As String, ByVal theFY As String, _
            ByVal writeAudit As String, ByVal formID As String, _
            Optional ByRef opErrInfo As String = Nothing) As Boolean
        ' An empty collection counts as saved, and no command is sent.
        If Me.Count <= 0 Then Return True
        _IsBusy = True
        Dim SaveString As String = GetSaveString(theDI0SSN, theFY, _
            writeAudit, formID)
        '12/2/09 - Caching must be turned off in this case. Caching allows commands to be sent in succession
        _SCB.Caching = MySocketCallBack.CACHING_MODE.NO_CACHING

        _SCB.ResetRecords()
        _SCB.SuppressStatus = False
        AddHandler _SCB.NotifyProcessCommand, AddressOf ProcessSaveData
        AddHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        _IsProcessing = True
        ' The result starts as False, so a timeout or an ignored status leaves the save reported
        ' as failed.
        _saveDataResult = False
        _SaveDataErr = Nothing
        SearchSocket.TaskInfo = New ServerTaskInfo("HRE", "HRPPMN", "GENERAL")
        With SearchSocket
            .SendCommand(New ServerCommandInfo(SearchSocket.TaskInfo, "05", "48", "00", "N", SaveString))
        End With

        ' Blocks here while pumping Windows messages until ProcessSaveData or HandleTimeout clears
        ' the flag. UI events can run during the wait. The flag is Shared, so all instances share
        ' it.
        While _IsProcessing
            Application.DoEvents()
        End While
        ' The callback may already have removed these handlers. These removals cover the case
        ' where it did not.
        Try
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessSaveData
        Catch ex As Exception
            'will get an error message if this event does not occur
        End Try
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
            'will get an error message if this event does not occur
        End Try

        _mainForm.DisplayStatus(Nothing)
        ' An error text passed in by the caller is kept. Otherwise the server's error text is
        ' returned, which is Nothing after a timeout.
        If String.IsNullOrEmpty(opErrInfo) Then
            opErrInfo = _SaveDataErr
        End If
        _IsBusy = False
        Return _saveDataResult
    End Function

    Private Sub ProcessSaveData(ByVal sender As Object, ByRef MH As TELTANORSocketProxy.MessageHeaderNET, ByVal strInfo As String, ByVal ServerReqStatus As TELTANORSocketProxy.ServerRequestStatus)
        Dim SearchStat As String = MH.strStatus
        ' "02" and "03" mean success and "04" failure, with strInfo as the error text. Any other
        ' status is ignored and the wait continues.
        If SearchStat = "02" OrElse SearchStat = "03" Then
            'handler not needed to reply to individual process command. 
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessSaveData
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _saveDataResult = True
            _IsProcessing = False
        ElseIf SearchStat = "04" Then
            RemoveHandler _SCB.NotifyProcessCommand, AddressOf ProcessSaveData
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
            _saveDataResult = False
            _SaveDataErr = strInfo
            _IsProcessing = False
        End If
    End Sub

    Private Sub HandleTimeout(ByVal sender As Object)
        Try
            RemoveHandler _SCB.NotifyServerTimeout, AddressOf HandleTimeout
        Catch ex As Exception
        End Try
        _mainForm.DisplayStatus("Server timed out")
        Try
            ' The progress display is closed only when progress is not suppressed for employee
            ' data.
            If Employee.SuppressProgressForEmpData = False Then
                TELTANORGlobal.CloseProgress()
            End If
        Catch ex As Exception
        End Try
        _IsProcessing = False
    End Sub

#End Region

#Region "Public Data Members"

    ''' <summary>
    ''' Shared across instances. SaveData's wait loop exits when any callback clears it.
    ''' </summary>
    Private Shared _IsProcessing As Boolean
    Private Shared _IsBusy As Boolean
    Private _SaveDataErr As String
    Private _saveDataResult As Boolean

    ''' <summary>
    ''' Get or set sort type
    ''' </summary>
    Public Property SortMethod() As PAY_PAYMENT_RECORDS.SortType
        Get
            Return _SortMethod
        End Get
        Set(ByVal value As PAY_PAYMENT_RECORDS.SortType)
            _SortMethod = value
        End Set
    End Property

    Public Property PP02PXDATA() As String()
        Get
            Return _PP02PXDATA
        End Get
        Set(ByVal value As String())
            _PP02PXDATA = value
        End Set
    End Property

#End Region


End Class
End Namespace
