Imports TALMEBEX.Services.EBTHost.BusinessObjects
Imports System.Runtime.Serialization

''' <summary>
''' A HouseholdBenefit object containers information about the Household's Monthly Food Benefits.
''' </summary>
<DataContract()> _
Public Class HouseholdBenefit
    Inherits TALMEBEX.Services.EBTHost.BusinessObjects.HouseholdBenefit

    Private _reasonCode As String
    ''' <summary>
    ''' The serializer does not run this initializer, so a received message without
    ''' MonthlyFoodBenefits leaves the list Nothing. Only objects built with New start empty.
    ''' </summary>
    Private _monthlyFoodBenefits As New List(Of MonthlyFoodBenefit)

    ''' <summary>
    '''  Gets or sets the reason code
    ''' </summary>
    <DataMember()> _
    Public Property ReasonCode() As String
        Get
            Return Me._reasonCode
        End Get
        Set(ByVal value As String)
            Me._reasonCode = value
        End Set
    End Property

    ''' <summary>
    '''  Gets or sets the MonthlyFoodBenefits list
    ''' </summary>
    <DataMember()> _
    Public Property MonthlyFoodBenefits() As List(Of MonthlyFoodBenefit)
        Get
            Return Me._monthlyFoodBenefits
        End Get
        Set(ByVal value As List(Of MonthlyFoodBenefit))
            ' Nothing is accepted and replaces the whole list.
            Me._monthlyFoodBenefits = value
        End Set
    End Property

End Class
