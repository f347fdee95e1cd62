''' <summary>
''' Checks whether a string parses as a Decimal or as a DateTime, discarding the parsed value.
''' </summary>
Module Extensions
    Function IsNumeric(ByVal [string] As String) As Boolean
        Return Decimal.TryParse([string], Nothing)
    End Function

    Function IsDate(ByVal [string] As String) As Boolean
        Return DateTime.TryParse([string], Nothing)
    End Function
End Module
