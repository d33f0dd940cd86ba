' Stand-in for the maker's framework: the PERPAY master-file record layouts (districts, pay codes,
' retirement systems, pay types and the advanced-search lists). The XDS stand-in reads each master file
' from the store (stubs/data/PERPAY.<FILE>.txt, one record per line as its Layout comment gives) and
' turns every record into an object through IMasterfileRetriever; the program reads the public fields,
' whose names are those it passes to SetupMF / ReturnMFAsDataTable. District fields (No, Dist, DiNo,
' LvgDiNo, McgDiNo) hold the 2-digit district number as TELTANORClass.UserDiNo gives it.
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.Databases

    Partial Public Class PERPAY

        ''' <summary>
        ''' District: number (2 digits, the form of TELTANORClass.UserDiNo, e.g. "07") and name.
        ''' Layout (32): No 2 | Name 30.
        ''' </summary>
        Public Structure DISTRICT
            Implements IMasterfileRetriever
            Public No As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.DISTRICT"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New DISTRICT(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(No, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Pay code and name.
        ''' Layout (32): No 2 | Name 30.
        ''' </summary>
        Public Structure M_PAY_CODE
            Implements IMasterfileRetriever
            Public No As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_PAY_CODE(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_PAY_CODE
                Return New M_PAY_CODE(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_PAY_CODE"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_PAY_CODE(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(No, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Retirement system: "01" STRS, "02" PERS (as MTransCtl sends them), "00" none.
        ''' Layout (32): MrsCode 2 | MrsName 30.
        ''' </summary>
        Public Structure M_RET_SYSTEM
            Implements IMasterfileRetriever
            Public MrsCode As String
            Public MrsName As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_RET_SYSTEM"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_RET_SYSTEM(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(MrsCode, 2)
                f.Alpha(MrsName, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Pay type code (4) and name.
        ''' Layout (34): Code 4 | Name 30.
        ''' </summary>
        Public Structure M_PAY_TYPE
            Implements IMasterfileRetriever
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_PAY_TYPE"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_PAY_TYPE(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Code, 4)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Absence/leave group of a district.
        ''' Layout (34): LvgDiNo 2 | LvgCode 2 | LvgName 30.
        ''' </summary>
        Public Structure M_ABT_LV_GROUP
            Implements IMasterfileRetriever
            Public LvgDiNo As String
            Public LvgCode As String
            Public LvgName As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_ABT_LV_GROUP"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_ABT_LV_GROUP(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(LvgDiNo, 2)
                f.Alpha(LvgCode, 2)
                f.Alpha(LvgName, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Job category of a district.
        ''' Layout (34): Dist 2 | Code 2 | Name 30.
        ''' </summary>
        Public Structure M_JOB_CAT
            Implements IMasterfileRetriever
            Public Dist As String
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New M_JOB_CAT(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As M_JOB_CAT
                Return New M_JOB_CAT(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_JOB_CAT"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_JOB_CAT(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Dist, 2)
                f.Alpha(Code, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Location of a district; UseFlag "W" work and pay location, "P" pay location only.
        ''' Layout (37): DiNo 2 | No 4 | Name 30 | UseFlag 1.
        ''' </summary>
        Public Structure LOCATION
            Implements IMasterfileRetriever
            Public DiNo As String
            Public No As String
            Public Name As String
            Public UseFlag As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public Shared Function GetSize(ByVal dataType As String) As Integer
                Return New LOCATION(Nothing).AsString(dataType).Length
            End Function

            Public Function FromString(ByVal s As String, Optional ByVal dataType As String = "MPE") As LOCATION
                Return New LOCATION(s)
            End Function

            Public Function AsString(ByVal dataType As String) As String
                Dim w As RecordIO = RecordIO.Writer()
                Layout(w)
                Return w.Text
            End Function

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.LOCATION"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New LOCATION(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(DiNo, 2)
                f.Alpha(No, 4)
                f.Alpha(Name, 30)
                f.Alpha(UseFlag, 1)
            End Sub
        End Structure

        ''' <summary>
        ''' Control group of a district.
        ''' Layout (36): McgDiNo 2 | McgGroup 4 | McgName 30.
        ''' </summary>
        Public Structure M_CONTROL_GROUP
            Implements IMasterfileRetriever
            Public McgDiNo As String
            Public McgGroup As String
            Public McgName As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_CONTROL_GROUP"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_CONTROL_GROUP(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(McgDiNo, 2)
                f.Alpha(McgGroup, 4)
                f.Alpha(McgName, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Termination reason of a district.
        ''' Layout (34): Dist 2 | Code 2 | Name 30.
        ''' </summary>
        Public Structure M_TERM_CODE
            Implements IMasterfileRetriever
            Public Dist As String
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_TERM_CODE"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_TERM_CODE(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Dist, 2)
                f.Alpha(Code, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Employee type of a district.
        ''' Layout (34): Dist 2 | Code 2 | Name 30.
        ''' </summary>
        Public Structure M_EMP_TYPE
            Implements IMasterfileRetriever
            Public Dist As String
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_EMP_TYPE"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_EMP_TYPE(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Dist, 2)
                f.Alpha(Code, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Bargaining unit of a district.
        ''' Layout (34): Dist 2 | Code 2 | Name 30.
        ''' </summary>
        Public Structure M_BARG_UNIT
            Implements IMasterfileRetriever
            Public Dist As String
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_BARG_UNIT"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_BARG_UNIT(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Dist, 2)
                f.Alpha(Code, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Ethnic code and name.
        ''' Layout (32): Code 2 | Name 30.
        ''' </summary>
        Public Structure M_ETHNIC
            Implements IMasterfileRetriever
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_ETHNIC"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_ETHNIC(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Code, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

        ''' <summary>
        ''' Report code of a district.
        ''' Layout (34): Dist 2 | Code 2 | Name 30.
        ''' </summary>
        Public Structure M_REPORT_CODE
            Implements IMasterfileRetriever
            Public Dist As String
            Public Code As String
            Public Name As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "PERPAY.M_REPORT_CODE"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_REPORT_CODE(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(Dist, 2)
                f.Alpha(Code, 2)
                f.Alpha(Name, 30)
            End Sub
        End Structure

    End Class

End Namespace
