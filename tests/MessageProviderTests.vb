''' <summary>
''' MessageProvider's choice of entry by id and dialect. The string store's stand-in answers each entry
''' with its number, so the expected texts are the entries' numbers.
''' </summary>
Public Class MessageProviderTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, so the dialect set in one test never carries into
    ''' another.
    ''' </summary>
    Private ReadOnly mProvider As New MessageProvider

    ''' <summary>
    ''' expected is indexed by id - 1, so it must hold exactly 13 texts, with id 1 checked against
    ''' expected(0).
    ''' </summary>
    Private Sub AssertEntries(ByVal expected As String())
        For id As Integer = 1 To 13
            Assert.Equal(expected(id - 1), mProvider.GetMessage(id))
        Next
    End Sub

    <Fact>
    Public Sub StandardDialectTakesEachIdsEntry()
        ' No dialect is set here, so this test also relies on a new provider starting in Standard;
        ' id 2's expected text is two entries joined by a newline.
        AssertEntries({"978", "1029" & Environment.NewLine & "1104", "1183", "1228", "1263", "1338", "1381",
                       "1420", "1517", "1554", "1653", "343", "1712"})
    End Sub

    <Fact>
    Public Sub AlternateDialectTakesEachIdsEntry()
        mProvider.CurrentDialect = MessageProvider.Dialect.Alternate
        AssertEntries({"1760", "1829" & Environment.NewLine & "1963", "2060", "2111", "2150", "2233", "2276",
                       "2317", "438", "2382", "2461", "2502", "2513"})
    End Sub

    <Fact>
    Public Sub IdsOutsideOneToThirteenTakeTheFallbackInBothTables()
        For Each dialect As MessageProvider.Dialect In {MessageProvider.Dialect.Standard, MessageProvider.Dialect.Alternate}
            mProvider.CurrentDialect = dialect
            ' The values 0, -1 and 14 probe both sides of the 1 to 13 range.
            For Each id As Integer In {0, -1, 14}
                Assert.Equal("1753", mProvider.GetMessage(id))
            Next
        Next
    End Sub

    <Fact>
    Public Sub ExtendedDialectTakesOneEntryForEveryId()
        mProvider.CurrentDialect = MessageProvider.Dialect.Extended
        ' Ids inside and outside 1 to 13 alike must give the same single entry.
        For Each id As Integer In {1, 2, 13, 14, 0}
            Assert.Equal("949", mProvider.GetMessage(id))
        Next
    End Sub
End Class
