' Stand-in for the back-end server's database (the host's data base and the XDS settings files):
' a small store of plain-text tables, one file per table, <data folder>/<LIBRARY>.<TABLE>.txt,
' one fixed-width record per line. The back-end stand-in (BackEndServer, BackEndXds and the
' command handlers) computes every answer from these tables and writes updates back to them.
'
' Data folder, first that applies:
'   1. BackEndStore.DataFolder set in code,
'   2. command-line key DATA=<folder> (TELTANORGlobal.CmdLineDictionary),
'   3. the application setting "DATA" (<appSettings> of the exe's .config),
'   4. the folder "data" beside the running assembly (the build copies stubs/data there).
Imports System.IO
Imports System.Text

Namespace TELTANORSystem.BackEnd

    Public NotInheritable Class BackEndStore

        Private Shared ReadOnly _Lock As New Object
        Private Shared _DataFolder As String
        Private Shared ReadOnly _Encoding As Encoding = New UTF8Encoding(False)

        Private Sub New()
        End Sub

        ''' <summary>
        ''' The folder that holds the tables. Setting it switches the store (tests point it at a
        ''' scratch copy); reading it resolves the folder from the command line, the setting or the
        ''' default beside the assembly.
        ''' </summary>
        Public Shared Property DataFolder() As String
            Get
                SyncLock _Lock
                    ' Resolved on every use until set, so a DATA key parsed from the command line
                    ' after an early store access still takes effect.
                    If _DataFolder Is Nothing Then Return ResolveDataFolder()
                    Return _DataFolder
                End SyncLock
            End Get
            Set(ByVal value As String)
                SyncLock _Lock
                    _DataFolder = value
                End SyncLock
            End Set
        End Property

        Private Shared Function ResolveDataFolder() As String
            Dim folder As String = Nothing
            Dim cmd As Dictionary(Of String, String) = TELTANORSystem.TELTANORNetBase.TELTANORGlobal.CmdLineDictionary
            If cmd IsNot Nothing AndAlso cmd.ContainsKey("DATA") Then folder = cmd("DATA")
            If String.IsNullOrEmpty(folder) Then
                Try
                    folder = System.Configuration.ConfigurationManager.AppSettings("DATA")
                Catch ex As Exception
                    folder = Nothing
                End Try
            End If
            If String.IsNullOrEmpty(folder) Then
                folder = Path.Combine(Path.GetDirectoryName(GetType(BackEndStore).Assembly.Location), "data")
            End If
            Return Path.GetFullPath(folder)
        End Function

        Public Shared Function TablePath(ByVal table As String) As String
            Return Path.Combine(DataFolder, table & ".txt")
        End Function

        ''' <summary>
        ''' All records of a table in file order (empty lines skipped). A table without a file is
        ''' empty.
        ''' </summary>
        Public Shared Function ReadTable(ByVal table As String) As List(Of String)
            Dim result As New List(Of String)
            SyncLock _Lock
                Dim p As String = TablePath(table)
                If Not File.Exists(p) Then Return result
                For Each line As String In File.ReadAllLines(p, _Encoding)
                    If line.Length > 0 Then result.Add(line)
                Next
            End SyncLock
            Return result
        End Function

        ''' <summary>
        ''' The records of a table, each cut or padded with spaces to width (editors may have
        ''' stripped trailing blanks).
        ''' </summary>
        Public Shared Function ReadRecords(ByVal table As String, ByVal width As Integer) As List(Of String)
            Dim result As New List(Of String)
            For Each line As String In ReadTable(table)
                result.Add(Fit(line, width))
            Next
            Return result
        End Function

        ''' <summary>
        ''' The records of a table for which the predicate is True.
        ''' </summary>
        Public Shared Function SelectRecords(ByVal table As String, ByVal predicate As Func(Of String, Boolean)) As List(Of String)
            Return ReadTable(table).Where(predicate).ToList()
        End Function

        ''' <summary>
        ''' Replaces the whole table with the given records.
        ''' </summary>
        Public Shared Sub WriteTable(ByVal table As String, ByVal records As IEnumerable(Of String))
            SyncLock _Lock
                Directory.CreateDirectory(DataFolder)
                For Each r As String In records
                    If r.Contains(vbCr) OrElse r.Contains(vbLf) Then Throw New ArgumentException("A store record cannot hold a line break: " & table)
                Next
                File.WriteAllLines(TablePath(table), records.ToArray(), _Encoding)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Appends one record at the end of a table.
        ''' </summary>
        Public Shared Sub AddRecord(ByVal table As String, ByVal record As String)
            SyncLock _Lock
                Dim all As List(Of String) = ReadTable(table)
                all.Add(record)
                WriteTable(table, all)
            End SyncLock
        End Sub

        ''' <summary>
        ''' Removes the records for which the predicate is True; returns how many went.
        ''' </summary>
        Public Shared Function DeleteRecords(ByVal table As String, ByVal predicate As Func(Of String, Boolean)) As Integer
            SyncLock _Lock
                Dim all As List(Of String) = ReadTable(table)
                Dim kept As List(Of String) = all.Where(Function(r) Not predicate(r)).ToList()
                If kept.Count <> all.Count Then WriteTable(table, kept)
                Return all.Count - kept.Count
            End SyncLock
        End Function

        ''' <summary>
        ''' Replaces every record for which the predicate is True by newRecord; when none matches,
        ''' newRecord is added at the end. Returns True when a record was replaced.
        ''' </summary>
        Public Shared Function UpsertRecord(ByVal table As String, ByVal predicate As Func(Of String, Boolean), ByVal newRecord As String) As Boolean
            SyncLock _Lock
                Dim all As List(Of String) = ReadTable(table)
                Dim found As Boolean = False
                For i As Integer = 0 To all.Count - 1
                    If predicate(all(i)) Then
                        If found Then
                            all(i) = Nothing
                        Else
                            all(i) = newRecord
                            found = True
                        End If
                    End If
                Next
                If Not found Then all.Add(newRecord)
                WriteTable(table, all.Where(Function(r) r IsNot Nothing))
                Return found
            End SyncLock
        End Function

        ''' <summary>
        ''' The next number of a counter kept in table BACKEND.COUNTERS (name in columns 1-20, last
        ''' number given out in the rest of the line); the counter is advanced in the store. A new
        ''' counter starts at 1.
        ''' </summary>
        Public Shared Function NextNumber(ByVal counter As String) As Integer
            SyncLock _Lock
                Dim key As String = Fit(counter, 20)
                Dim last As Integer = 0
                For Each r As String In ReadTable("BACKEND.COUNTERS")
                    If Fit(r, 20) = key Then Integer.TryParse(Field(r, 21, r.Length), last)
                Next
                last += 1
                UpsertRecord("BACKEND.COUNTERS", Function(r) Fit(r, 20) = key, key & last.ToString())
                Return last
            End SyncLock
        End Function

        ''' <summary>
        ''' Text cut or padded on the right with spaces to exactly width characters (Nothing counts
        ''' as empty).
        ''' </summary>
        Public Shared Function Fit(ByVal text As String, ByVal width As Integer) As String
            If text Is Nothing Then text = ""
            If text.Length >= width Then Return text.Substring(0, width)
            Return text.PadRight(width)
        End Function

        ''' <summary>
        ''' Characters position..position+length-1 of a record (1-based, as protocol layouts are
        ''' written); missing characters read as spaces.
        ''' </summary>
        Public Shared Function Field(ByVal record As String, ByVal position As Integer, ByVal length As Integer) As String
            Return Fit(record, position - 1 + length).Substring(position - 1, length)
        End Function

        ''' <summary>
        ''' Makes a value safe for one store line: backslash, tab, CR and LF become \\, \t, \r, \n.
        ''' </summary>
        Public Shared Function Escape(ByVal value As String) As String
            If value Is Nothing Then Return ""
            Return value.Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
        End Function

        Public Shared Function Unescape(ByVal value As String) As String
            If value Is Nothing Then Return ""
            Dim sb As New StringBuilder
            Dim i As Integer = 0
            While i < value.Length
                Dim c As Char = value(i)
                If c = "\"c AndAlso i + 1 < value.Length Then
                    i += 1
                    Select Case value(i)
                        Case "t"c : sb.Append(vbTab)
                        Case "r"c : sb.Append(vbCr)
                        Case "n"c : sb.Append(vbLf)
                        Case Else : sb.Append(value(i))
                    End Select
                Else
                    sb.Append(c)
                End If
                i += 1
            End While
            Return sb.ToString()
        End Function

    End Class

End Namespace
