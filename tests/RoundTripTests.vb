''' <summary>
''' A household member as the library's callers declare one: HouseholdMember is MustInherit.
''' </summary>
<DataContract()> _
Public Class CallerMember
    Inherits HouseholdMember
End Class

''' <summary>
''' Each job: an object written with DataContractSerializer and read back, as the callers do.
''' </summary>
Public Class RoundTripTests

    ''' <summary>
    ''' Uses the runtime type, so a CallerMember is written under its own contract even when it is
    ''' held as a HouseholdMember.
    ''' </summary>
    Friend Shared Function Write(value As Object) As String
        Using stream As New MemoryStream()
            Dim serializer As New DataContractSerializer(value.GetType())
            serializer.WriteObject(stream, value)
            Return Text.Encoding.UTF8.GetString(stream.ToArray())
        End Using
    End Function

    ''' <summary>
    ''' The XML root must match the contract of T, which is the type the caller names or the
    ''' compiler infers.
    ''' </summary>
    Friend Shared Function Read(Of T)(xml As String) As T
        Using stream As New MemoryStream(Text.Encoding.UTF8.GetBytes(xml))
            Return CType(New DataContractSerializer(GetType(T)).ReadObject(stream), T)
        End Using
    End Function

    ''' <summary>
    ''' T is inferred from the static type of the argument. Assigning the result to a base-typed
    ''' variable does not change which type is read.
    ''' </summary>
    Friend Shared Function RoundTrip(Of T)(value As T) As T
        Return Read(Of T)(Write(value))
    End Function

    <Fact()> _
    Public Sub HouseholdBenefitRoundTrips()
        Dim benefit As New HouseholdBenefit With {.ReasonCode = "R1"}
        ' The two IDs are checked in order below, so the list must keep the order in which items
        ' were added.
        benefit.MonthlyFoodBenefits.Add(New MonthlyFoodBenefit With {.BenefitIsuuanceID = 7D})
        benefit.MonthlyFoodBenefits.Add(New MonthlyFoodBenefit With {.BenefitIsuuanceID = 8D})

        ' Holding the result in a base-typed variable lets IsType confirm that the object read is
        ' exactly a HouseholdBenefit.
        Dim read As EBTHost.HouseholdBenefit = RoundTrip(benefit)

        Dim copy = Assert.IsType(Of HouseholdBenefit)(read)
        Assert.Equal("R1", copy.ReasonCode)
        Assert.Equal({7D, 8D}, copy.MonthlyFoodBenefits.Select(Function(m) m.BenefitIsuuanceID.Value))
    End Sub

    <Fact()> _
    Public Sub MonthlyFoodBenefitRoundTrips()
        Dim benefit As New MonthlyFoodBenefit With {
            .BenefitBeginDate = #2026-12-01#, .BenefitEndDate = #2026-12-31#, .BenefitIsuuanceID = 123.45D}
        benefit.Foodbenefits.Add(New EBTHost.Foodbenefit())

        Dim copy = RoundTrip(benefit)

        Assert.Equal(#2026-12-01#, copy.BenefitBeginDate.Value)
        Assert.Equal(#2026-12-31#, copy.BenefitEndDate)
        Assert.Equal(123.45D, copy.BenefitIsuuanceID)
        Assert.IsType(Of EBTHost.Foodbenefit)(Assert.Single(copy.Foodbenefits))
    End Sub

    <Fact()> _
    Public Sub HouseholdBenefitBalanceRoundTrips()
        Dim balance As New HouseholdBenefitBalance With {.HouseholdID = "H1", .CardNumber = "6000"}
        balance.BenefitBalances.Add(New EBTHost.BenefitBalance())

        Dim copy = RoundTrip(balance)

        Assert.Equal("H1", copy.HouseholdID)
        Assert.Equal("6000", copy.CardNumber)
        Assert.IsType(Of EBTHost.BenefitBalance)(Assert.Single(copy.BenefitBalances))
    End Sub

    <Fact()> _
    Public Sub HouseholdMemberRoundTripsThroughACallersClass()
        ' A derived type needs its own DataContract attribute for DataContractSerializer to accept
        ' it, which is why CallerMember carries one.
        Dim member As New CallerMember With {
            .DateOfBirth = #1990-05-17#, .Gender = "F", .LanguageCode = "es", .Suffix = "Jr"}

        Dim read As EBTHost.HouseholdMember = RoundTrip(member)
        ' A member without a birth date must read back with DateOfBirth as Nothing while its other
        ' values, such as Gender, still arrive.
        Dim noBirthDate = RoundTrip(New CallerMember With {.DateOfBirth = Nothing, .Gender = "M"})

        Dim copy = Assert.IsType(Of CallerMember)(read)
        Assert.Equal(#1990-05-17#, copy.DateOfBirth.Value)
        Assert.Equal("F", copy.Gender)
        Assert.Equal("es", copy.LanguageCode)
        Assert.Equal("Jr", copy.Suffix)
        Assert.Null(noBirthDate.DateOfBirth)
        Assert.Equal("M", noBirthDate.Gender)
    End Sub

    <Fact()> _
    Public Sub HouseholdMailingAddressRoundTripsAsAMailingAddress()
        ' The test checks that the object read back is exactly a HouseholdMailingAddress, not some
        ' other MailingAddress type.
        Dim read As EBTHost.MailingAddress = RoundTrip(New HouseholdMailingAddress())

        Assert.IsType(Of HouseholdMailingAddress)(read)
    End Sub

    <Fact()> _
    Public Sub MessageHeaderRoundTrips()
        Dim header = NewHeader()

        Dim copy = RoundTrip(header)

        ' Reflection compares each public property of MessageHeader. A property that NewHeader
        ' leaves unset holds its default on both sides, so the comparison passes without testing
        ' that property.
        For Each p In GetType(MessageHeader).GetProperties()
            Assert.Equal(p.GetValue(header), p.GetValue(copy))
        Next
    End Sub

    <Fact()> _
    Public Sub UpdateEBAResultRoundTrips()
        ' This checks that the nested header survives inside the result and is not just left as
        ' Nothing.
        Dim copy = RoundTrip(New UpdateEBAResult With {.StatusCode = "00", .MessageHeader = NewHeader()})

        Assert.Equal("00", copy.StatusCode)
        Assert.Equal("U-1", copy.MessageHeader.UniqueTransactionID)
    End Sub

    ''' <summary>
    ''' StaffPersonId is a new Guid on each call, so two headers from this method differ. The tests
    ''' only compare an original with its copy.
    ''' </summary>
    Private Shared Function NewHeader() As MessageHeader
        Return New MessageHeader With {
            .StaffPersonId = Guid.NewGuid(), .ClinicID = 42.5D, .FunctionReturnCode = "F",
            .ICDVersion = "1.2", .InitiatingUserID = "IU", .LocalAgencyID = "LA", .MessageType = "MT",
            .Password = "PW", .TransmissionDateTime = #2026-12-15 08:30:00#, .UniqueTransactionID = "U-1",
            .Username = "UN", .WICEBTSystemID = "EBT", .WICMISSystemID = "MIS",
            .WICStateAgencyID = "SA", .WorkstationID = "WS"}
    End Function

End Class
