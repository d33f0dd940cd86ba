Partial Public Class frmMasterFileSelectOrig
    Inherits System.Windows.Forms.Form

#Region " DELEGATES --------------------------------------------------------------------------------"
    Public Delegate Sub ReturnDataEventHandler(ByVal s() As String)
    ''' <summary>
    ''' ByRef lets the handler hand back a new array and its item count.
    ''' </summary>
    Public Delegate Sub SetupDataEventHandler(ByRef s() As String, ByRef itemCount As Integer)
    Public Delegate Sub SetupDataEXEventHandler(ByRef s() As String, ByRef itemCount As Integer, ByRef RetSysCodes As String)
#End Region

#Region " Class Sort Comparer ----------------------------------------------------------------------"
    ''' <summary>
    ''' This IComparer class is used to sort the Master File Description strings that have codes in
    ''' them instead of just blindly alpha it so that you get... "1-code A, 2-code B, 11-code C" and
    ''' not "1-code A, 11-code C, 2-code B".
    ''' </summary>
    Partial Public Class MasterFileDescComparer
        Implements IComparer

        ''' <summary>
        ''' The prefix width is read from strMFType on every call, so it must stay unchanged for the
        ''' whole sort or the ordering becomes inconsistent.
        ''' </summary>
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            ' A list type not named below keeps 0, so the whole description, code included, is
            ' compared.
            Dim StartOfCodeName As Integer = 0

            'Key. All StartOfCodeName calculations below assume the fact that there will only be one (1) 
            'dash between the code and code name... "Y - YMCA". It will calculate the first dash and 
            'afterwards assume that the code name has been encountered.

            'Determine if there is a dash and if so, that it is before any reasonable code name would be.
            'A code name could have a dash in it and would shift it down the line.
            Select Case strMFType
                Case "pay type", "control group", "pay location", "leave group", "plan code", "level code", "plan range", _
                     "package level code", "plan code from", "plan code new", "plan code add", "paf actions", "work calendar", "pay type2"
                    '00-000 - 0000000000
                    StartOfCodeName = 7
                Case "field", "sort"
                    '000 - 000000000000000000000000
                    StartOfCodeName = 3
                Case "pay code", "Emp Type", "bargaining unit", "ret system", "ret account", "comment type", "report code", "package code", _
                     "benefit status", "dependent code", "salary schedule", "pay line 1", "pay line 2", "pay line 3", "selections", "contract type"
                    '0000000 - 000000000000000000000000
                    StartOfCodeName = 5
                Case "pay schedule", "Sta Ded", "job code", "pay schedule2", "Sta Ded2"
                    '00000000000000000 - 000000000000000000000000
                    StartOfCodeName = 9
            End Select

            ' Only the text from StartOfCodeName onward is compared, so the code itself never
            ' affects the order; for width 5, "12345XYZ" compares as "XYZ". A description shorter
            ' than the width makes Substring throw.
            If CStr(x).ToString.Substring(StartOfCodeName, CStr(x).ToString.Length - StartOfCodeName) < CStr(y).ToString.Substring(StartOfCodeName, CStr(y).ToString.Length - StartOfCodeName) Then Return -1
            If CStr(x).ToString.Substring(StartOfCodeName, CStr(x).ToString.Length - StartOfCodeName) > CStr(y).ToString.Substring(StartOfCodeName, CStr(y).ToString.Length - StartOfCodeName) Then Return 1
            ' Equal text after the prefix returns 0 even when the codes differ.
            Return 0
        End Function

    End Class
#End Region

End Class
