''' <summary>
''' Writes a HouseholdBenefit and an UpdateEBAResult as XML with DataContractSerializer,
''' reads them back and prints some of the values read.
''' </summary>
Module Program

    ''' <summary>
    ''' Builds the serializer from T, so the root element is T's contract. The value is written to
    ''' memory and printed. The same bytes are then read back, and the object returned is built from
    ''' the XML, not the one passed in.
    ''' </summary>
    Function WriteAndRead(Of T)(value As T) As T
        Dim serializer As New DataContractSerializer(GetType(T))
        Using stream As New MemoryStream()
            ' Passing False to UTF8Encoding leaves out the byte order mark, so the printed text
            ' does not start with a stray character.
            Using writer = Xml.XmlWriter.Create(stream, New Xml.XmlWriterSettings With {.Indent = True, .Encoding = New Text.UTF8Encoding(False)})
                serializer.WriteObject(writer, value)
            End Using
            ' The writer's Using block must end before ToArray. Disposing the writer flushes its
            ' buffer, and without that the printed XML could be cut short.
            Console.WriteLine(Text.Encoding.UTF8.GetString(stream.ToArray()))
            ' Writing leaves the position at the end of the stream, so without this rewind
            ' ReadObject would find no data to read.
            stream.Position = 0
            Return CType(serializer.ReadObject(stream), T)
        End Using
    End Function

    Sub Main()
        Dim benefit As New HouseholdBenefit With {.ReasonCode = "NEW"}
        ' For index 1 the month runs from 2027-01-01 to 2027-02-01 minus one day, which is
        ' 2027-01-31, with ID 1001. For index 2 it runs from 2027-02-01 to 2027-02-28, with ID
        ' 1002.
        For index = 1 To 2
            Dim monthly As New MonthlyFoodBenefit With {
                .BenefitBeginDate = New Date(2027, index, 1),
                .BenefitEndDate = New Date(2027, index, 1).AddMonths(1).AddDays(-1),
                .BenefitIsuuanceID = 1000 + index}
            ' Each month gets one food benefit, so each line printed below reports a count of 1.
            monthly.Foodbenefits.Add(New EBTHost.Foodbenefit())
            benefit.MonthlyFoodBenefits.Add(monthly)
        Next

        Dim benefitRead = WriteAndRead(benefit)
        Console.WriteLine("ReasonCode: " & benefitRead.ReasonCode)
        For Each monthly In benefitRead.MonthlyFoodBenefits
            Console.WriteLine("Issuance {0}: {1:d} to {2:d}, {3} food benefit(s)", monthly.BenefitIsuuanceID,
                              monthly.BenefitBeginDate, monthly.BenefitEndDate, monthly.Foodbenefits.Count)
        Next

        Dim result As New UpdateEBAResult With {
            .StatusCode = "00",
            .MessageHeader = New MessageHeader With {
                .MessageType = "UpdateEBA", .UniqueTransactionID = "T-0001",
                .TransmissionDateTime = New Date(2027, 1, 5, 9, 30, 0), .WICStateAgencyID = "SA01"}}

        Dim resultRead = WriteAndRead(result)
        Console.WriteLine("StatusCode: {0}, MessageType: {1}, UniqueTransactionID: {2}", resultRead.StatusCode,
                          resultRead.MessageHeader.MessageType, resultRead.MessageHeader.UniqueTransactionID)
    End Sub

End Module
