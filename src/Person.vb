Imports TELTANORSystem.ConstantsAndStructures.TELTANOREnumerations
Imports TELTANORSystem.ConstantsAndStructures.TELTANORDataStructures

''' <summary>
''' Binary serialization keeps only the first, middle and last names and the SSN. The NonSerialized
''' fields come back as defaults, so DOB reads as Date.MinValue.
''' </summary>
<Serializable()> Public Class Person
#Region "Fields"

    <NonSerialized()> Private _title As String
    Private _firstName As String
    Private _middleName As String
    ''' <summary>
    ''' Not serialized. MiddleInitial rebuilds it from the middle name when it is read.
    ''' </summary>
    <NonSerialized()> Private _middleInitial As String
    Private _lastName As String
    <NonSerialized()> Private _gender As GENDERINFO
    <NonSerialized()> Private _mailAddress As CONTACTINFO
    <NonSerialized()> Private _residentialAddress As CONTACTINFO
    <NonSerialized()> Private _homePhone As PHONEINFO
    <NonSerialized()> Private _workPhone As PHONEINFO
    Private _SSN As String
    <NonSerialized()> Private _DOB As Date

#End Region

#Region "Properties"

    Protected Friend Property Title() As String
        Get
            Return _title
        End Get
        Set(ByVal value As String)
            _title = value
        End Set
    End Property

    Public Property HomePhone() As PHONEINFO
        Get
            Return _homePhone
        End Get
        Set(ByVal value As PHONEINFO)
            _homePhone = value
        End Set
    End Property

    Protected Friend Property ResidentialAddress() As CONTACTINFO
        Get
            Return _residentialAddress
        End Get
        Set(ByVal value As CONTACTINFO)
            _residentialAddress = value
        End Set
    End Property

    Protected Friend Property MailAddress() As CONTACTINFO
        Get
            Return _mailAddress
        End Get
        Set(ByVal value As CONTACTINFO)
            _mailAddress = value
        End Set
    End Property

    Protected Friend Property FirstName() As String
        Get
            Return _firstName
        End Get
        Set(ByVal value As String)
            _firstName = value
        End Set
    End Property

    Protected Friend Property MiddleName() As String
        Get
            Return _middleName
        End Get
        Set(ByVal value As String)
            ' The value is trimmed first, so " Anne " is stored as "Anne" with initial "A". Trim
            ' turns Nothing into "", which leaves the initial empty.
            _middleName = Trim(value)
            If Not String.IsNullOrEmpty(_middleName) Then
                _middleInitial = MiddleName.Substring(0, 1)
            Else
                _middleInitial = ""
            End If
        End Set
    End Property

    Protected Friend Property LastName() As String
        Get
            Return _lastName
        End Get
        Set(ByVal value As String)
            _lastName = value
        End Set
    End Property

    Protected Friend Property Gender() As GENDERINFO
        Get
            Return _gender
        End Get
        Set(ByVal value As GENDERINFO)
            _gender = value
        End Set
    End Property

    Protected Friend Property SSN() As String
        Get
            Return _SSN
        End Get
        Set(ByVal value As String)
            _SSN = value
        End Set
    End Property

    Protected Friend Property DOB() As Date
        Get
            Return _DOB
        End Get
        Set(ByVal value As Date)
            _DOB = value
        End Set
    End Property

    Protected Friend Property MiddleInitial() As String
        Get
            ' Recomputed from the middle name on every read, so a value set through this property
            ' is returned only while the middle name is empty.
            If Not String.IsNullOrEmpty(_middleName) Then _middleInitial = Trim(MiddleName).Substring(0, 1)
            Return _middleInitial
        End Get
        Set(ByVal value As String)
            _middleInitial = value
        End Set
    End Property

#End Region

End Class
