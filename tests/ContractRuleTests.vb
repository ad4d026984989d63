''' <summary>
''' The rules of the contracts that the jobs rest on: what a message without a member reads as,
''' and the element names and order that the classes write.
''' </summary>
Public Class ContractRuleTests

    ''' <summary>
    ''' Serializes the value, then drops every direct child of the root whose local name equals
    ''' member, ignoring namespaces. It then reads the edited XML back, which stands for a message
    ''' that leaves that member out.
    ''' </summary>
    Private Shared Function ReadWithout(Of T)(value As T, member As String) As T
        Dim message = Xml.Linq.XElement.Parse(RoundTripTests.Write(value))
        message.Elements().Where(Function(e) e.Name.LocalName = member).Remove()
        Return RoundTripTests.Read(Of T)(message.ToString())
    End Function

    ''' <summary>
    ''' Returns the root's child element names in the order written, so a test can pin both the
    ''' names and their order.
    ''' </summary>
    Private Shared Function ElementNames(value As Object) As String()
        Return Xml.Linq.XElement.Parse(RoundTripTests.Write(value)).Elements().Select(Function(e) e.Name.LocalName).ToArray()
    End Function

    <Fact()> _
    Public Sub AMessageWithoutAListLeavesItNothingWhileNewStartsItEmpty()
        Dim benefit As New HouseholdBenefit()
        Dim monthly As New MonthlyFoodBenefit()
        Dim balance As New HouseholdBenefitBalance()

        Assert.Empty(benefit.MonthlyFoodBenefits)
        Assert.Empty(monthly.Foodbenefits)
        Assert.Empty(balance.BenefitBalances)
        ' DataContractSerializer does not run constructors when reading. A list that is absent
        ' from the message therefore stays Nothing, even though New creates it empty, and code
        ' reading messages must check for Nothing.
        Assert.Null(ReadWithout(benefit, "MonthlyFoodBenefits").MonthlyFoodBenefits)
        Assert.Null(ReadWithout(monthly, "Foodbenefits").Foodbenefits)
        Assert.Null(ReadWithout(balance, "BenefitBalances").BenefitBalances)
    End Sub

    <Fact()> _
    Public Sub AMessageWithoutEndDateOrHeaderReadsTheirDefaults()
        Dim monthly = ReadWithout(New MonthlyFoodBenefit With {.BenefitEndDate = #2026-12-31#}, "BenefitEndDate")
        Dim result = ReadWithout(New UpdateEBAResult With {.StatusCode = "00", .MessageHeader = New MessageHeader()}, "MessageHeader")

        ' The end date set before writing is lost, and the missing element reads as Date.MinValue.
        Assert.Equal(Date.MinValue, monthly.BenefitEndDate)
        Assert.Null(result.MessageHeader)
        ' Dropping one member does not stop the other members from being read.
        Assert.Equal("00", result.StatusCode)
    End Sub

    <Fact()> _
    Public Sub MembersAreWrittenUnderTheirContractNamesInAlphabeticalOrder()
        ' Adding or renaming a member changes these arrays. The element names, BenefitIsuuanceID
        ' included, are what callers' XML must carry.
        Assert.Equal({"BenefitBeginDate", "BenefitEndDate", "BenefitIsuuanceID", "Foodbenefits"}, ElementNames(New MonthlyFoodBenefit()))
        Assert.Equal({"BenefitBalances", "CardNumber", "HouseholdID"}, ElementNames(New HouseholdBenefitBalance()))
    End Sub

End Class
