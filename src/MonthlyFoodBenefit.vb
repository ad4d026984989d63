Imports TALMEBEX.Services.EBTHost.BusinessObjects
Imports System.Runtime.Serialization

''' <summary>
''' A MonthlyFoodBenefit object containers information about the Monthly Food Benefit.
''' </summary>
<DataContract()> _
Public Class MonthlyFoodBenefit

    Private _benefitBeginDate As Date?
    ''' <summary>
    ''' Unlike the begin date, this is not nullable, so an unset or missing end date reads as
    ''' Date.MinValue rather than Nothing.
    ''' </summary>
    Private _benefitEndDate As Date
    ''' <summary>
    ''' The serialized member name comes from the property, BenefitIsuuanceID, not this field,
    ''' so renaming the property changes the contract.
    ''' </summary>
    Private _benefitIssuanceID As Decimal?
    ''' <summary>
    ''' The serializer does not run this initializer, so a received message without Foodbenefits
    ''' leaves the list Nothing.
    ''' </summary>
    Private _foodBenefits As New List(Of Foodbenefit)

    ''' <summary>
    ''' Gets or sets the benefit begin date.
    ''' </summary>
    <DataMember()> _
    Public Property BenefitBeginDate() As Date?
        Get
            Return Me._benefitBeginDate
        End Get
        Set(ByVal value As Date?)
            Me._benefitBeginDate = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the benefit end date.
    ''' </summary>
    <DataMember()> _
    Public Property BenefitEndDate() As Date
        Get
            Return Me._benefitEndDate
        End Get
        Set(ByVal value As Date)
            Me._benefitEndDate = value
        End Set
    End Property

    ''' <summary>
    ''' Gets ot sets the Benefit Isuuance ID.
    ''' </summary>
    <DataMember()> _
    Public Property BenefitIsuuanceID() As Decimal?
        Get
            Return Me._benefitIssuanceID
        End Get
        Set(ByVal value As Decimal?)
            Me._benefitIssuanceID = value
        End Set
    End Property

    ''' <summary>
    ''' Gets or sets the collection of food benefits.
    ''' </summary>
    <DataMember()> _
    Public Property Foodbenefits() As List(Of Foodbenefit)
        Get
            Return Me._foodBenefits
        End Get
        Set(ByVal value As List(Of Foodbenefit))
            Me._foodBenefits = value
        End Set
    End Property

End Class
