' Sends EA record changes to the server through a DataManager using message command 11: option 18
' opens a server transaction, 17 writes one EMPLOYEE_POSITION_RECORD, 20 checks one record's
' percentage and 19 closes the transaction. Every method reuses the single _MC instance and
' overwrites its fields before each SetServerCommand and ExecuteNonQueryCommand pair. The update
' mode, DISSN and FY given to the constructor go into each per-record request buffer.
Imports TELTANORSystem.TELTANORNetBase
Imports TELTANORSystem.ConstantsAndStructures


Namespace EAManager
Public Class EA_RECORD_UPDATE
    Dim _DM As DataManager.DataManager
    ''' <summary>
    ''' Reused for every request, so each method must set the fields it depends on before handing it
    ''' to the DataManager.
    ''' </summary>
    Dim _MC As New DataManager.MESSAGE_COMMAND
    Dim _UpdateMode As String
    Dim _DISSN As String
    Dim _FY As String

    Public Sub New(ByVal DM As DataManager.DataManager, ByVal theUpdateMode As String, ByVal theDISSN As String,
                   ByVal theFY As String)
        _DM = DM
        _UpdateMode = theUpdateMode
        _DISSN = theDISSN
        _FY = theFY
    End Sub

    Public Function BeginTransaction() As Boolean

        Dim strRequest As String = ""

        With _MC
            .SearchSocket = _MySocketProxy
            .RequestBuffer = strRequest
            .MessageCommand = "11"
            .MessageOption = "18"
        End With

        _DM.SetServerCommand(_MC)
        Return _DM.ExecuteNonQueryCommand()
    End Function

    Public Function EndTransaction() As Boolean
        Dim strRequest As String = ""

        With _MC
            .SearchSocket = _MySocketProxy
            .RequestBuffer = strRequest
            .MessageCommand = "11"
            .MessageOption = "19"
        End With

        _DM.SetServerCommand(_MC)
        Return _DM.ExecuteNonQueryCommand()
    End Function

    Public Function UpdateEARecords(ByVal ParamArray _EPRecords() As EMPLOYEE_POSITION_RECORD) As Boolean
        Dim buf As EA_RECORD_UPDATE_REQUEST_BUFFER
        Dim blnSuccess As Boolean = False
        ' Records are sent one at a time, and the loop stops at the first failure, so records sent
        ' before it have already gone to the server. An empty array returns False because
        ' blnSuccess starts as False.
        For i As Integer = 0 To _EPRecords.Length - 1
            buf = New EA_RECORD_UPDATE_REQUEST_BUFFER(_UpdateMode, _DISSN, _FY, _EPRecords(i))
            With _MC
                .SearchSocket = _MySocketProxy
                .RequestBuffer = buf
                .MessageCommand = "11"
                .MessageOption = "17"
            End With
            _DM.SetServerCommand(_MC)
            blnSuccess = _DM.ExecuteNonQueryCommand()
            If Not blnSuccess Then Exit For
        Next

        Return blnSuccess
    End Function

    ''' <summary>
    ''' When the server rejects a record, positionNumber receives that record's PositionNumber and
    ''' checking stops. If every record passes, positionNumber is left unchanged, and an empty array
    ''' returns False.
    ''' </summary>
    Public Function ValidatePercentage(ByRef positionNumber As String, ByVal ParamArray _EPRecords() As EMPLOYEE_POSITION_RECORD) As Boolean
        Dim buf As EA_RECORD_UPDATE_REQUEST_BUFFER
        Dim blnSuccess As Boolean = False

        Dim strRequest As New System.Text.StringBuilder(38 + 24)
        ' Command and option are set once here, and only RequestBuffer changes for each record in
        ' the loop below.
        With _MC
            .SearchSocket = _MySocketProxy
            .MessageCommand = "11"
            .MessageOption = "20"
        End With

        For i As Integer = 0 To _EPRecords.Length - 1
            buf = New EA_RECORD_UPDATE_REQUEST_BUFFER(_UpdateMode, _DISSN, _FY, _EPRecords(i))
            With _MC
                .RequestBuffer = buf.ToStringForPercentageValidation()
            End With
            _DM.SetServerCommand(_MC)
            blnSuccess = _DM.ExecuteNonQueryCommand()
            If Not blnSuccess Then
                positionNumber = _EPRecords(i).PositionNumber
                Exit For
            End If
        Next
        Return blnSuccess
    End Function

End Class
End Namespace
