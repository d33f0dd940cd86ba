' Stand-in for the back-end server's object store (QHRE/PROSET): serialized objects retrieved with
' 08/01 and saved with 08/02 (header with the SYSCTL.D_SETTINGS key record, data segments, empty
' end segment). Table PROSET.OBJECTS: user(1:32) app(33:8) module(41:8) key(49:32), then the value
' as Base64 of its UTF-8 bytes (the values are binary text).
Imports System.Text
Imports TELTANORSystem.Databases.SYSCTL

Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class SerializedObjectHandlers

        Public Const OBJECT_TABLE As String = "PROSET.OBJECTS"
        Private Const KEY_SIZE As Integer = 80
        Private Const CHUNK_SIZE As Integer = 8000
        Private Const SAVE_KEY As String = "PROSET.SaveKey"
        Private Const SAVE_DATA As String = "PROSET.SaveData"

        Private Sub New()
        End Sub

        ''' <summary>The store key (user, app, module, key) of a D_SETTINGS key record.</summary>
        Private Shared Function ObjectKey(ByVal keyRecord As String) As String
            Dim s As New D_SETTINGS(keyRecord)
            Return BackEndStore.Fit(Trim(s.KeyUserId), 32) & BackEndStore.Fit(Trim(s.KeyAppId), 8) & BackEndStore.Fit(Trim(s.KeyModId), 8) & BackEndStore.Fit(Trim(s.KeyKey), 32)
        End Function

        ''' <summary>Retrieve: the stored value in segments of up to 8000 characters; "04" when none is stored.</summary>
        <BackEndCommand("08", "01", TaskModule:="PROSET")>
        Public Shared Sub Retrieve(ByVal req As BackEndRequest)
            Dim key As String = ObjectKey(req.Data).ToUpper
            req.Reply.Start()
            For Each r As String In BackEndStore.ReadTable(OBJECT_TABLE)
                If BackEndStore.Fit(r, KEY_SIZE).ToUpper <> key Then Continue For
                Dim value As String = Encoding.UTF8.GetString(Convert.FromBase64String(r.Substring(KEY_SIZE).Trim))
                For i As Integer = 0 To value.Length - 1 Step CHUNK_SIZE
                    req.Reply.Record(value.Substring(i, Math.Min(CHUNK_SIZE, value.Length - i)))
                Next
                req.Reply.Done()
                Exit Sub
            Next
            req.Reply.Fail("No stored object " & key.Trim)
        End Sub

        ''' <summary>Save: the header opens a save, each segment adds to it, the end segment stores it and is answered.</summary>
        <BackEndCommand("08", "02", TaskModule:="PROSET")>
        Public Shared Sub Save(ByVal req As BackEndRequest)
            Select Case req.IpStatus
                Case "01"
                    req.ProxyState(SAVE_KEY) = ObjectKey(req.Data)
                    req.ProxyState(SAVE_DATA) = New StringBuilder
                    req.Reply.NoReply()
                Case "02"
                    CType(req.ProxyState(SAVE_DATA), StringBuilder).Append(req.Data)
                    req.Reply.NoReply()
                Case Else
                    Dim key As String = CStr(req.ProxyState(SAVE_KEY))
                    Dim value As String = CType(req.ProxyState(SAVE_DATA), StringBuilder).ToString()
                    req.ProxyState.Remove(SAVE_KEY)
                    req.ProxyState.Remove(SAVE_DATA)
                    BackEndStore.UpsertRecord(OBJECT_TABLE, Function(r) BackEndStore.Fit(r, KEY_SIZE).ToUpper = key.ToUpper, key & Convert.ToBase64String(Encoding.UTF8.GetBytes(value)))
                    req.Reply.Done()
            End Select
        End Sub

    End Class

End Namespace
