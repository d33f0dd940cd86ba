' Loads the user's district record and builds a field lookup table from it. GetFieldMasterField1
' calls GetDistrict with the user's district number and year and sets _booDistrictFound when both
' match. Only while _FieldMasterDictionary is empty, it fetches field-master records through the
' proxy. It then fills _dtM_Field_Master with a blank first row and one row for each non-blank
' field id of CurrentDistRecord. GetDistrict rebuilds dctDistrict from _GLDSYSDistrictsDictionary
' on each call, so CurrentDistRecord must be set before the table is filled.
Imports System.Collections.Generic
Imports System.Data.OleDb
Imports System.Linq
Imports System.Data
Imports TELTANORSystem.Databases

Module modDistricts
#Region " Fields "

    ''' <summary>
    ''' Cache of field-master records. While it is empty, the next GetFieldMasterField1 call reloads
    ''' it and rebuilds the table.
    ''' </summary>
    Friend _FieldMasterDictionary As New Dictionary(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
    ''' <summary>
    ''' Set True only when the district returned for the user matches both the number and the year.
    ''' </summary>
    Friend _booDistrictFound As Boolean = False
    Friend CurrentDistRecord As GLDSYS.DISTRICT
    Friend _dsMasterFiles As New System.Data.DataSet("MasterFiles")
    ''' <summary>
    ''' The table is created inside the MasterFiles DataSet when the module starts, so it is owned
    ''' by that set.
    ''' </summary>
    Friend _dtM_Field_Master As DataTable = _dsMasterFiles.Tables.Add("M_Field_Master")
    ''' <summary>
    ''' Keyed by district number followed by year, and replaced on every GetDistrict call.
    ''' </summary>
    Friend dctDistrict As New Dictionary(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
#End Region ' Fields

#Region " Methods "

    Friend Sub GetFieldMasterField1()
        Dim iqueryDictionary As Dictionary(Of String, Object)
        iqueryDictionary = New Dictionary(Of String, Object)

        'Determine if user GlDiNo and GlYrNo are linked to a valid record 
        'in QSSOH.DISTRICT
        CurrentDistRecord = GetDistrict(TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo, TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear)
        ' And evaluates both sides here, and both the number and the year must equal the user's
        ' values.
        If CurrentDistRecord.No = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserDiNo And CurrentDistRecord.YrNo = TELTANORSystem.TELTANORNetBase.TELTANORClass.UserYear Then
            _booDistrictFound = True
        End If
        'Setup Masterfiles 
        If _FieldMasterDictionary.Count = 0 Then
            ' Clearing the dictionary first means SetupMF starts from no earlier query entries.
            iqueryDictionary.Clear()
            ' The same iqueryDictionary goes to SetupMF and then to ReturnMFAsObjectDictionary, so
            ' these two calls must stay in this order.
            TELTANORSystem.TELTANORNetBase.QSSXDSProxy.SetupMF("GLDSYS.M_FIELD_MASTER", "FIELD1", iqueryDictionary, "FieldMnemonic", "No", "YES", TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE, "Yes", "Yes", TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE, "Yes", "Yes", 1, "M")
            ' The result may be Nothing, which the check further down handles by leaving only the
            ' blank row.
            _FieldMasterDictionary = TELTANORSystem.TELTANORNetBase.QSSXDSProxy.ReturnMFAsObjectDictionary(iqueryDictionary, New GLDSYS.M_FIELD_MASTER, EntryPoint._MySocketProxy.ServerDataType)

            Try
                With _dtM_Field_Master
                    .Clear()
                    ' The key is removed before Columns.Clear, because a column that is still part
                    ' of the primary key cannot be removed.
                    .PrimaryKey = Nothing
                    .Columns.Clear()
                    .Columns.Add("AuditDate", Type.GetType("System.DateTime"))
                    .Columns.Add("AuditId", Type.GetType("System.String"))
                    .Columns.Add("AuditTime", Type.GetType("System.Int32"))
                    .Columns.Add("FieldId", Type.GetType("System.String"))
                    .Columns.Add("FieldMnemonic", Type.GetType("System.String"))
                    .Columns.Add("FieldName", Type.GetType("System.String"))
                    .Columns.Add("FieldNameShort", Type.GetType("System.String"))
                    .Columns.Add("FieldSize", Type.GetType("System.Int32"))
                    .Columns.Add("FieldType", Type.GetType("System.String"))
                    .Columns.Add("Description", Type.GetType("System.String"))
                    Dim ukeys(0) As DataColumn
                    ukeys(0) = .Columns("FieldMnemonic")
                    ' With FieldMnemonic as the key, a duplicate mnemonic makes Rows.Add throw,
                    ' and that includes an empty one matching the blank first row. The catch below
                    ' then empties the table and the dictionary so that a later call builds them again.
                    .PrimaryKey = ukeys
                    'FOR the first record of the mf data table, add a FALSE mf_field_master record.
                    Dim row As DataRow
                    ' Every column gets a value, such as ZERO_DATE, 0 or "", so the leading "no
                    ' field" row holds no DBNull.
                    row = .NewRow
                    row("AuditDate") = TELTANORSystem.GUI.Controls.TELTANORDateTimePicker.ZERO_DATE
                    row("AuditId") = ""
                    row("AuditTime") = 0
                    row("FieldId") = ""
                    row("FieldMnemonic") = ""
                    row("FieldName") = ""
                    row("FieldNameShort") = ""
                    row("FieldSize") = 0
                    row("FieldType") = ""
                    row("Description") = ""
                    .Rows.Add(row)

                    If _FieldMasterDictionary IsNot Nothing Then
                        Dim i As Integer = 0
                        Dim iGLDSYS_M_FIELD_MASTER As New GLDSYS.M_FIELD_MASTER
                        ' Rows follow the order of AcFieldId, not the order of the dictionary. For
                        ' example, {"F2", "  ", "F1"} gives the blank row, then F2, then F1, and
                        ' the blank slot is skipped.
                        For i = 0 To CurrentDistRecord.AcFieldId.Length - 1
                            If CurrentDistRecord.AcFieldId(i).Trim <> "" Then
                                For Each item In _FieldMasterDictionary
                                    iGLDSYS_M_FIELD_MASTER = item.Value
                                    ' Both sides are trimmed, so "F1 " matches "F1".
                                    If CurrentDistRecord.AcFieldId(i).Trim = iGLDSYS_M_FIELD_MASTER.FieldId.Trim Then
                                        row = .NewRow
                                        row("AuditDate") = iGLDSYS_M_FIELD_MASTER.AuditDate
                                        row("AuditId") = iGLDSYS_M_FIELD_MASTER.AuditId
                                        row("AuditTime") = iGLDSYS_M_FIELD_MASTER.AuditTime
                                        row("FieldId") = iGLDSYS_M_FIELD_MASTER.FieldId
                                        row("FieldMnemonic") = iGLDSYS_M_FIELD_MASTER.FieldMnemonic
                                        row("FieldName") = iGLDSYS_M_FIELD_MASTER.FieldName
                                        row("FieldNameShort") = iGLDSYS_M_FIELD_MASTER.FieldNameShort
                                        row("FieldSize") = iGLDSYS_M_FIELD_MASTER.FieldSize
                                        row("FieldType") = iGLDSYS_M_FIELD_MASTER.FieldType
                                        ' A mnemonic "AB" with the name " Area " gives the
                                        ' description "AB - Area".
                                        row("Description") = iGLDSYS_M_FIELD_MASTER.FieldMnemonic & " - " & Trim(iGLDSYS_M_FIELD_MASTER.FieldName)
                                        .Rows.Add(row)
                                        ' Only the first dictionary entry with this field id
                                        ' becomes a row.
                                        Exit For
                                    End If
                                Next
                            End If
                        Next
                    End If
                End With
            Catch ex As Exception
                ' Emptying both the table and the dictionary makes the Count = 0 test true again,
                ' so a later call retries the whole build.
                _dtM_Field_Master.Clear()
                _FieldMasterDictionary = New Dictionary(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            End Try
        End If
        ' Lets the message loop process pending UI events before returning.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Returns Nothing when Di or Yr is blank, or when a call is already in progress. It returns
    ''' the stored record whose number and year match Di &amp; Yr. Otherwise it returns a new, empty
    ''' DISTRICT.
    ''' </summary>
    Public Function GetDistrict(ByVal Di As String, ByVal Yr As String) As GLDSYS.DISTRICT
        Dim DiYr As String
        DiYr = Di & Yr

        If Trim(Di) = "" Or Trim(Yr) = "" Then
            Exit Function
        End If

        ' Static keeps the flag between calls, so a call made while another is running exits at
        ' once with Nothing.
        Static busy As Boolean = False

        If busy = True Then Exit Function
        busy = True
        Dim MyGLDSYSDistrict As New GLDSYS.DISTRICT
        Dim key As String
        Dim de As KeyValuePair(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)

        Try
            dctDistrict = New Dictionary(Of String, TELTANORSystem.TELTANORNetBase.IMasterfileRetriever)
            'Rebuild dctDistrict comparing Di & Yr 
            For Each de In _GLDSYSDistrictsDictionary
                key = CType(de.Value, GLDSYS.DISTRICT).No & CType(de.Value, GLDSYS.DISTRICT).YrNo
                ' When two records share a number and year, the first one found is kept.
                If Not dctDistrict.ContainsKey(key) Then
                    dctDistrict.Add(key, de.Value)
                End If
            Next
            'Look up amd return object from dctDistrict with retrieved Di & Yr:   
            If dctDistrict.ContainsKey(DiYr) Then
                MyGLDSYSDistrict = dctDistrict.Item(DiYr)
                ' Jumps past the add step below, because a matching record is already in
                ' dictionary.
                GoTo MYEXIT
            End If
        Catch ex As Exception

        End Try

        Try
            'If an object wasn't found in dctDistrict, than add the disrict object currently being processed.
            If MyGLDSYSDistrict.GlDiNo IsNot Nothing AndAlso MyGLDSYSDistrict.YrNo IsNot Nothing Then
                If Not dctDistrict.ContainsKey(MyGLDSYSDistrict.GlDiNo & MyGLDSYSDistrict.YrNo) Then
                    dctDistrict.Add(MyGLDSYSDistrict.GlDiNo & MyGLDSYSDistrict.YrNo, MyGLDSYSDistrict)
                End If
            End If
        Catch ex As Exception

        End Try
MYEXIT:
        ' Reached on both the found and the not-found paths, and exceptions are caught above, so
        ' busy is cleared before returning.
        busy = False
        Return MyGLDSYSDistrict
    End Function
#End Region ' Methods

End Module
