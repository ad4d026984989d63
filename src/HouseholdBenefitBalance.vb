Imports TALMEBEX.Services.EBTHost.BusinessObjects
Imports System.Runtime.Serialization

''' <summary>
''' A HouseholdBenefitBalance object containers information about the Household's Monthly Food Benefit Balance.
''' </summary>
<DataContract()> _
Public Class HouseholdBenefitBalance

    ''' <summary>
    ''' With no Order set, members are written in alphabetical order (BenefitBalances,
    ''' CardNumber, HouseholdID), not in declaration order.
    ''' </summary>
    Private _householdID As String
    Private _cardNumber As String
    ''' <summary>
    ''' The serializer does not run this initializer, so a received message without
    ''' BenefitBalances leaves the list Nothing.
    ''' </summary>
    Private _benefitBalances As New List(Of BenefitBalance)

    ''' <summary>
    '''  Gets or sets the HouseholdID.
    ''' </summary>
    <DataMember()> _
    Public Property HouseholdID() As String
        Get
            Return Me._householdID
        End Get
        Set(ByVal value As String)
            Me._householdID = value
        End Set
    End Property

    ''' <summary>
    '''  Gets or sets the CardNumber.
    ''' </summary>
    <DataMember()> _
    Public Property CardNumber() As String
        Get
            Return Me._cardNumber
        End Get
        Set(ByVal value As String)
            Me._cardNumber = value
        End Set
    End Property

    ''' <summary>
    '''  Gets or sets the Benefit Balances
    ''' </summary>
    <DataMember()> _
    Public Property BenefitBalances() As List(Of BenefitBalance)
        Get
            Return Me._benefitBalances
        End Get
        Set(ByVal value As List(Of BenefitBalance))
            Me._benefitBalances = value
        End Set
    End Property

End Class
