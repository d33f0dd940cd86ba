' A selection form that turns the first entry of up to twenty list boxes into fixed-width code
' strings and hands them back to whoever opened it. The shared fields strCallingForm, strMFType
' and _itemCount decide what Submit does: only a "useevents" caller gets a ReturnData event, built
' by calling GetListBoxValue once per box, before the form closes. SetValues copies incoming
' values into arrayEntryValue for that same caller. MasterFileDescComparer orders list text by the
' part after its leading code, and a double-click in the From list runs the Add button's handler.
Imports TELTANORSystem.TELTANORNetBase.CoreRoutines

Partial Public Class frmMasterFileSelect

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handler shape for one string array; Submit raises ReturnData with an array holding one
    ''' fixed-width code per list box.
    ''' </summary>
    Public Delegate Sub ReturnDataEventHandler(ByVal s() As String)
    ''' <summary>
    ''' ByRef on both parameters lets a handler replace the array and set the count that the caller
    ''' then reads.
    ''' </summary>
    Public Delegate Sub SetupDataEventHandler(ByRef s() As String, ByRef itemCount As Integer)
    ''' <summary>
    ''' Builds the return array only when strCallingForm is "useevents". Each master file type picks
    ''' the code width (2, 3, 4 or 6 characters) and whether zero filling is requested. Every path,
    ''' including ones that build nothing, ends by closing the form.
    ''' </summary>
    Private Sub Submit()


        Dim strarrayReturnValue() As String


        Select Case strCallingForm
            Case "useevents"
                Select Case strMFType
                    Case "EmpType", "emptype", "RepCode", "repcode", "LeaveGrp", "leavegrp", "EthnicCode", _
                         "ethniccode", "BargainingUnit", "bargainingunit", "TerminationReason", "terminationreason", _
                         "PayCode", "paycode", "RetSys", "retsys", "BankTR", "banktr", "pafcat", "raceethnic", _
                         "salaryschedule", "dpo"

                        ' The array has _itemCount slots, for example 3 gives indices 0 to 2. A
                        ' count of 0 gives an empty array, so the loop is skipped and an empty
                        ' array is still raised.
                        ReDim strarrayReturnValue(_itemCount - 1)
                        For x As Integer = 0 To strarrayReturnValue.Length - 1
                            ' Position x selects list box qlstbxx, so slot 0 comes from qlstbx0,
                            ' slot 1 from qlstbx1, and so on.
                            strarrayReturnValue(x) = GetListBoxValue(x, False, 2)
                        Next
                        RaiseEvent ReturnData(strarrayReturnValue)

                    ' Race codes are read three characters wide, unlike the two-character types
                    ' above.
                    Case "race"

                        ReDim strarrayReturnValue(_itemCount - 1)
                        For z As Integer = 0 To strarrayReturnValue.Length - 1
                            strarrayReturnValue(z) = GetListBoxValue(z, False, 3)
                        Next
                        RaiseEvent ReturnData(strarrayReturnValue)

                    Case "JobCat", "jobcat", "WorkLoc", "workloc", "PayLoc", "payloc", "ControlGrp", _
                         "controlgrp", "pafcode", "workcalendar"


                        ReDim strarrayReturnValue(_itemCount - 1)
                        For z As Integer = 0 To strarrayReturnValue.Length - 1
                            strarrayReturnValue(z) = GetListBoxValue(z, False, 4)
                        Next
                        RaiseEvent ReturnData(strarrayReturnValue)

                    Case "JobCode", "jobcode", "payschedule", "statdedprofile", "payname"
                        ReDim strarrayReturnValue(_itemCount - 1)
                        For c As Integer = 0 To strarrayReturnValue.Length - 1
                            strarrayReturnValue(c) = GetListBoxValue(c, False, 6)
                        Next
                        RaiseEvent ReturnData(strarrayReturnValue)
                    Case "comment type"
                        ReDim strarrayReturnValue(_itemCount - 1)
                        For x As Integer = 0 To strarrayReturnValue.Length - 1
                            strarrayReturnValue(x) = GetListBoxValue(x, False, 2)
                        Next
                        RaiseEvent ReturnData(strarrayReturnValue)


                    ' "pay code" and "ret system" pass True, so GetListBoxValue hands
                    ' GetFixedLengthString a '0' fill instead of a space.
                    Case "pay code"
                        ReDim strarrayReturnValue(_itemCount - 1)

                        For x As Integer = 0 To strarrayReturnValue.Length - 1
                            strarrayReturnValue(x) = GetListBoxValue(x, True, 2)
                        Next
                        RaiseEvent ReturnData(strarrayReturnValue)

                    Case "ret system"

                        ReDim strarrayReturnValue(_itemCount - 1)

                        For x As Integer = 0 To strarrayReturnValue.Length - 1
                            strarrayReturnValue(x) = GetListBoxValue(x, True, 2)
                        Next

                        RaiseEvent ReturnData(strarrayReturnValue)
                End Select
            ' For the rca callers the inner cases hold no statements, so no array is built or
            ' raised and control goes straight to Me.Close.
            Case "rca610"
                Select Case strMFType
                    Case "comment type"
                End Select
            Case "rca620"
                Select Case strMFType
                    Case "ret system"
                End Select
            Case "rca630"
                Select Case strMFType
                    Case "pay code"
                    Case "ret system"
                End Select
            Case "rca640"
                Select Case strMFType
                    Case "pay code"
                    Case "ret system"
                End Select
            Case "rca650"
                Select Case strMFType
                    Case "ret system"
                End Select
            Case "rca660"
                Select Case strMFType
                    Case "pay code"

                End Select
            Case "rca670"
                Select Case strMFType
                    Case "pay code"

                End Select
            Case "rca680"
                Select Case strMFType
                    Case "pay code"

                End Select
            Case "rca690"
                Select Case strMFType
                    Case "comment type"

                End Select
            Case "rca700"
                Select Case strMFType
                    Case "comment type"

                End Select
            Case "rca710"
                Select Case strMFType
                    Case "comment type"
                    Case "ret system"

                End Select
            Case "rca720"
                Select Case strMFType
                    Case "comment type"

                End Select
            Case "rca730"
                Select Case strMFType
                    Case "comment type"
                End Select
            Case "rca740"
                Select Case strMFType
                    Case "pay code"
                End Select

        End Select
        ' Close runs after RaiseEvent, so handlers of ReturnData run while the form is still open.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Delimiter variant: keeps the text of the first item up to the first delimiter, rather than
    ''' cutting it at a fixed width.
    ''' </summary>
    Private Function GetListBoxValue(ByVal index As Integer, ByVal zeroes As Boolean, ByVal length As Integer, ByVal delimiter As String) As String


        Dim ListBoxValue As String = Space(length)
        Dim listBoxTch As ListBox = qlstbx0
        Dim arrayListBox() As String

        ' Indices 0 to 19 map to qlstbx0 to qlstbx19. Any other index matches no case and keeps
        ' the initial qlstbx0.
        Select Case index
            Case 0
                listBoxTch = qlstbx0
            Case 1 : listBoxTch = qlstbx1
            Case 2 : listBoxTch = qlstbx2
            Case 3 : listBoxTch = qlstbx3
            Case 4 : listBoxTch = qlstbx4
            Case 5 : listBoxTch = qlstbx5
            Case 6 : listBoxTch = qlstbx6
            Case 7 : listBoxTch = qlstbx7
            Case 8 : listBoxTch = qlstbx8
            Case 9 : listBoxTch = qlstbx9
            Case 10 : listBoxTch = qlstbx10
            Case 11 : listBoxTch = qlstbx11
            Case 12 : listBoxTch = qlstbx12
            Case 13 : listBoxTch = qlstbx13
            Case 14 : listBoxTch = qlstbx14
            Case 15 : listBoxTch = qlstbx15
            Case 16 : listBoxTch = qlstbx16
            Case 17 : listBoxTch = qlstbx17
            Case 18 : listBoxTch = qlstbx18
            Case 19 : listBoxTch = qlstbx19
        End Select
        ' OrElse stops at the first true test, so Items(0) is never read when the box is empty. A
        ' blank or whitespace-only first item returns length spaces.
        If listBoxTch.Items.Count = 0 OrElse listBoxTch.Items(0) Is Nothing OrElse Trim(listBoxTch.Items(0).ToString) = "" Then
            'Added to handle null values. If lstbx3 is empty or null replace with spaces.
            Return ListBoxValue
        Else
            ListBoxValue = Trim(listBoxTch.Items(0).ToString)

            ' Split on the trimmed text with delimiter "-" turns "AB-Name" into "AB". Without the
            ' delimiter, element 0 is the whole trimmed text.
            arrayListBox = Split(ListBoxValue, delimiter)
            If zeroes = True Then
                ListBoxValue = GetFixedLengthString(arrayListBox(0), length, "0"c, False)
            Else
                ListBoxValue = GetFixedLengthString(arrayListBox(0), length, " "c, True)
            End If
        End If
        Return ListBoxValue


    End Function

    ''' <summary>
    ''' Width variant: takes the first length characters of the first item, trims them, and passes
    ''' them to GetFixedLengthString with the chosen fill.
    ''' </summary>
    Private Function GetListBoxValue(ByVal index As Integer, ByVal zeroes As Boolean, ByVal length As Integer) As String


        Dim ListBoxValue As String = Space(length)
        Dim listBoxTch As ListBox = qlstbx0



        Select Case index
            Case 0
                listBoxTch = qlstbx0
            Case 1 : listBoxTch = qlstbx1
            Case 2 : listBoxTch = qlstbx2
            Case 3 : listBoxTch = qlstbx3
            Case 4 : listBoxTch = qlstbx4
            Case 5 : listBoxTch = qlstbx5
            Case 6 : listBoxTch = qlstbx6
            Case 7 : listBoxTch = qlstbx7
            Case 8 : listBoxTch = qlstbx8
            Case 9 : listBoxTch = qlstbx9
            Case 10 : listBoxTch = qlstbx10
            Case 11 : listBoxTch = qlstbx11
            Case 12 : listBoxTch = qlstbx12
            Case 13 : listBoxTch = qlstbx13
            Case 14 : listBoxTch = qlstbx14
            Case 15 : listBoxTch = qlstbx15
            Case 16 : listBoxTch = qlstbx16
            Case 17 : listBoxTch = qlstbx17
            Case 18 : listBoxTch = qlstbx18
            Case 19 : listBoxTch = qlstbx19
        End Select
        If listBoxTch.Items.Count = 0 OrElse listBoxTch.Items(0) Is Nothing OrElse Trim(listBoxTch.Items(0).ToString) = "" Then
            'Added to handle null values. If lstbx3 is empty or null replace with spaces.
            Return ListBoxValue
        Else
            If zeroes = True Then
                ' Substring runs before Trim, so with length 2 the item "12 Full Time" gives "12",
                ' while " 5X" gives " 5", trimmed to "5". Substring needs the item to be at least
                ' length characters long, or it raises ArgumentOutOfRangeException.
                ListBoxValue = GetFixedLengthString(Trim(listBoxTch.Items(0).ToString.Substring(0, length)), length, "0"c, False)
            Else
                ListBoxValue = GetFixedLengthString(Trim(listBoxTch.Items(0).ToString.Substring(0, length)), length, " "c, True)
            End If
        End If
        Return ListBoxValue

    End Function


    ''' <summary>
    ''' A Nothing array is ignored. Only a "useevents" caller has its values copied, position by
    ''' position, into arrayEntryValue.
    ''' </summary>
    Public Sub SetValues(ByVal values() As String)
        If values Is Nothing Then
            Exit Sub
        End If


        Select Case strCallingForm
            Case "useevents"
                Dim x As Integer
                For x = 0 To values.Length - 1
                    ' Values beyond the length of arrayEntryValue are dropped. If fewer values
                    ' arrive, the remaining entries keep what they held.
                    If arrayEntryValue.Length > x Then
                        arrayEntryValue(x) = values(x)
                    End If

                Next
        End Select

    End Sub
    ''' <summary>
    ''' The DataTable stored in _currDataTable, set and read as-is with no checks.
    ''' </summary>
    Public Property CurrDataTable() As DataTable
        Get
            Return _currDataTable
        End Get
        Set(ByVal value As DataTable)
            _currDataTable = value
        End Set
    End Property
    ''' <summary>
    ''' Two orderings that CurrSortMode can record: by code or by name.
    ''' </summary>
    Public Enum SortMode
        ByCode
        ByName
    End Enum
    Public Property CurrSortMode() As SortMode
        Get
            Return _currSortMode
        End Get
        Set(ByVal value As SortMode)
            _currSortMode = value
        End Set
    End Property



    ''' <summary>
    ''' Compares list entries by the text that follows their leading code. Because this nested class
    ''' reads strMFType with no form instance, that field must be Shared, and the sort follows
    ''' whichever type was set last.
    ''' </summary>
    Public Class MasterFileDescComparer : Implements System.Collections.IComparer

        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Dim shortDescriptionStartPos As Integer = 0
            ' Fixed prefix width per master file type: 7, 3, 5 or 9 characters. Any type not
            ' listed keeps 0, which compares the whole strings.
            Select Case strMFType

                Case "pay type", _
                     "control group", "pay location", "leave group", "plan code", "level code", "plan range", _
                     "package level code", "plan code from", "plan code new", "plan code add", "paf actions", "work calendar", _
                     "pay type2"
                    shortDescriptionStartPos = 7
                Case "field", "sort"
                    shortDescriptionStartPos = 3
                Case "pay code", "Emp Type", "bargaining unit", "ret system", "ret account", "comment type", _
                     "report code", "package code", _
                     "benefit status", "dependent code", "salary schedule", "pay line 1", "pay line 2", "pay line 3", "selections", _
                     "contract type" 'Ticket# 20111027-206  Added "contract type" for ticket.
                    shortDescriptionStartPos = 5

                Case "pay schedule", "Sta Ded", "job code", "pay schedule2", "Sta Ded2"
                    shortDescriptionStartPos = 9

            End Select

            ' With "pay code" (start 5), "01 - Regular" compares as "Regular". Each string must be
            ' at least the start position long, or Substring throws. The < and > operators use
            ' Visual Basic string comparison under the file's Option Compare setting.
            If CStr(x).ToString.Substring(shortDescriptionStartPos, CStr(x).ToString.Length - shortDescriptionStartPos) _
                < CStr(y).ToString.Substring(shortDescriptionStartPos, CStr(y).ToString.Length - shortDescriptionStartPos) Then Return -1
            If CStr(x).ToString.Substring(shortDescriptionStartPos, CStr(x).ToString.Length - shortDescriptionStartPos) _
                > CStr(y).ToString.Substring(shortDescriptionStartPos, CStr(y).ToString.Length - shortDescriptionStartPos) Then Return 1
            Return 0
        End Function
    End Class
    ''' <summary>
    ''' Double-clicking an entry does the same as pressing Add. Any exception it raises is caught
    ''' here and its message is shown to the user.
    ''' </summary>
    Private Sub qlstBxFrom_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles qlstBxFrom.MouseDoubleClick
        Try
            ' The mouse details are dropped. The Add handler receives the list box as sender and
            ' EventArgs.Empty, so it cannot tell this call from a button press except by sender.
            Me.qbttnAdd_Click(sender, EventArgs.Empty)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

End Class
