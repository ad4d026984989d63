Imports System.Runtime.Serialization

''' <summary>
''' A HouseholdMember Object containing pertinent information about a Household Member.
''' </summary>
<DataContract()> _
Public MustInherit Class HouseholdMember
    Inherits TALMEBEX.Services.EBTHost.BusinessObjects.HouseholdMember

    ''' <summary>
    ''' The class is MustInherit, so only derived types are created and serialized. Base class
    ''' members are written first, then these in alphabetical order: DateOfBirth, Gender,
    ''' LanguageCode, Suffix.
    ''' </summary>
    Private _dateOfBirth As Date?
    Private _gender As String
    Private _languageCode As String
    Private _suffix As String

    ''' <summary>
    ''' Gets or sets the Member's DateOfBirth.
    ''' </summary>
    <DataMember()> _
    Public Property DateOfBirth() As Date?
        Get
            Return Me._dateOfBirth
        End Get
        Set(ByVal value As Date?)
            ' Nothing is a valid value and means no date of birth. A message without this
            ' member also leaves it Nothing.
            Me._dateOfBirth = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Member's Gender.
    ''' </summary>
    <DataMember()> _
    Public Property Gender() As String
        Get
            Return Me._gender
        End Get
        Set(ByVal value As String)
            Me._gender = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Member's LanguageCode.
    ''' </summary>
    <DataMember()> _
    Public Property LanguageCode() As String
        Get
            Return Me._languageCode
        End Get
        Set(ByVal value As String)
            Me._languageCode = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the Member's Suffix.
    ''' </summary>
    <DataMember()> _
    Public Property Suffix() As String
        Get
            Return Me._suffix
        End Get
        Set(ByVal value As String)
            Me._suffix = value
        End Set
    End Property

End Class
