''' <summary>
''' Turns a numeric message id into display text from StringResources, choosing the lookup table by
''' the current dialect. GetMessage reads the shared _dialect field on every call, so setting
''' CurrentDialect changes all later lookups. Standard and Alternate each map ids 1 through 13 to
''' their own entries, while Extended returns one fixed text.
''' </summary>
Public Class MessageProvider
    Enum Dialect
        Standard
        Alternate
        Extended
    End Enum
    ''' <summary>
    ''' Starts at Standard, so GetMessage uses the standard table until CurrentDialect is set.
    ''' </summary>
    Dim _dialect As Dialect = Dialect.Standard
    Friend Property CurrentDialect() As Dialect
        Get
            Return _dialect
        End Get
        Set(ByVal value As Dialect)
            _dialect = value
        End Set
    End Property
    ''' <summary>
    ''' No range check happens here; unknown ids fall to the chosen table's Case Else, so id 14
    ''' under Standard yields StringResources.GetText(1753).
    ''' </summary>
    Friend Function GetMessage(ByVal messageId As Integer) As String
        Select Case _dialect
            ' Extended ignores messageId, so every id, valid or not, gives the same text.
            Case Dialect.Extended
                Return StringResources.GetText(949)
            Case Dialect.Alternate
                Return GetAlternateMessage(messageId)
            ' Standard and any value outside the three named members land here.
            Case Else
                Return GetStandardMessage(messageId)
        End Select
    End Function

    Private Function GetStandardMessage(ByVal messageId As Integer) As String
        Select Case messageId
            Case 1
                Return StringResources.GetText(978)
            Case 2
                ' Id 2 is the only message built from two resource texts, joined with the platform
                ' line break.
                Return StringResources.GetText(1029) & Environment.NewLine & StringResources.GetText(1104)
            Case 3
                Return StringResources.GetText(1183)
            Case 4
                Return StringResources.GetText(1228)
            Case 5
                Return StringResources.GetText(1263)
            Case 6
                Return StringResources.GetText(1338)
            Case 7
                Return StringResources.GetText(1381)
            Case 8
                Return StringResources.GetText(1420)
            Case 9
                Return StringResources.GetText(1517)
            Case 10
                Return StringResources.GetText(1554)
            Case 11
                Return StringResources.GetText(1653)
            Case 12
                Return StringResources.GetText(343)
            Case 13
                Return StringResources.GetText(1712)
            ' Any id outside 1 to 13, including zero and negatives, falls back to this entry.
            Case Else
                Return StringResources.GetText(1753)
        End Select
    End Function
    Private Function GetAlternateMessage(ByVal messageId As Integer) As String
        Select Case messageId
            Case 1
                Return StringResources.GetText(1760)
            Case 2
                Return StringResources.GetText(1829) & Environment.NewLine & StringResources.GetText(1963)
            Case 3
                Return StringResources.GetText(2060)
            Case 4
                Return StringResources.GetText(2111)
            Case 5
                Return StringResources.GetText(2150)
            Case 6
                Return StringResources.GetText(2233)
            Case 7
                Return StringResources.GetText(2276)
            Case 8
                Return StringResources.GetText(2317)
            Case 9
                Return StringResources.GetText(438)
            Case 10
                Return StringResources.GetText(2382)
            Case 11
                Return StringResources.GetText(2461)
            Case 12
                Return StringResources.GetText(2502)
            Case 13
                Return StringResources.GetText(2513)
            ' Same fallback entry as the standard table, so unknown ids read alike in both
            ' dialects.
            Case Else
                Return StringResources.GetText(1753)
        End Select
    End Function
End Class
