' Stand-in for the maker's framework: the GLDSYS (general ledger) record layouts the program reads -
' the district/year record with its account field ids, and the account field master. Both are master
' files (read through the XDS stand-in from stubs/data/GLDSYS.<FILE>.txt).
Imports TELTANORSystem.TELTANORNetBase

Namespace TELTANORSystem.Databases

    ''' <summary>
    ''' The GLDSYS database: general-ledger record layouts.
    ''' </summary>
    Partial Public Class GLDSYS

        ''' <summary>
        ''' General-ledger district for a fiscal year: district number (as TELTANORClass.UserDiNo),
        ''' 2-digit year (as TELTANORClass.UserYear), GL district and the ids of the account fields
        ''' the district's account numbers are made of.
        ''' Layout (46): No 2 | YrNo 2 | GlDiNo 2 | AcFieldId 10x4.
        ''' </summary>
        Public Structure DISTRICT
            Implements IMasterfileRetriever
            Public No As String
            Public YrNo As String
            Public GlDiNo As String
            Public AcFieldId() As String

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "GLDSYS.DISTRICT"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New DISTRICT(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(No, 2)
                f.Alpha(YrNo, 2)
                f.Alpha(GlDiNo, 2)
                f.List(AcFieldId, 10, 4)
            End Sub
        End Structure

        ''' <summary>
        ''' Account field master: one account-number field (fund, resource, object ...).
        ''' Layout (77): FieldId 4 | FieldMnemonic 4 | FieldName 30 | FieldNameShort 10 |
        ''' FieldSize 2 | FieldType 1 | AuditId 8 | AuditDate 8 | AuditTime 10.
        ''' </summary>
        Public Structure M_FIELD_MASTER
            Implements IMasterfileRetriever
            Public FieldId As String
            Public FieldMnemonic As String
            Public FieldName As String
            Public FieldNameShort As String
            Public FieldSize As Integer
            Public FieldType As String
            Public AuditId As String
            Public AuditDate As Date
            Public AuditTime As Integer

            ''' <summary>Parses a record; Nothing gives a blank record.</summary>
            Public Sub New(ByVal s As String)
                Layout(RecordIO.Reader(s))
            End Sub

            Public ReadOnly Property MasterFileName() As String Implements IMasterfileRetriever.MasterFileName
                Get
                    Return "GLDSYS.M_FIELD_MASTER"
                End Get
            End Property

            Public Function RetrieveFromString(ByVal record As String, ByVal dataType As String) As IMasterfileRetriever Implements IMasterfileRetriever.RetrieveFromString
                Return New M_FIELD_MASTER(record)
            End Function

            Private Sub Layout(ByVal f As RecordIO)
                f.Alpha(FieldId, 4)
                f.Alpha(FieldMnemonic, 4)
                f.Alpha(FieldName, 30)
                f.Alpha(FieldNameShort, 10)
                f.Whole(FieldSize, 2)
                f.Alpha(FieldType, 1)
                f.Alpha(AuditId, 8)
                f.DateField(AuditDate)
                f.Whole(AuditTime, 10)
            End Sub
        End Structure

    End Class

End Namespace
