Module Module2
    Public dc As Integer
    Public dp As Double
    Public oFin As Double
    ''' <summary>
    ''' VB.NET applies the As clause to both, so dr and dt are Integer.
    ''' </summary>
    Public dr, dt As Integer
    Public curCodes() As String = {"USD", "EUR", "GBP", "AUD", "CAD", "CHF", "CNY", "DKK", "HKD", "INR", "JPY", "MXN", "MYR", "NOK", "NTD", "NZD", "RUB", "SEK", "SGD", "ZAR"}

    ''' <summary>
    ''' Trip records separate their fields with commas, so save stores the description, odometer
    ''' readings and type with their ampersands and commas written as the entities amp and #44, and
    ''' every reader turns them back with FromRecordText.
    ''' </summary>
    Public Function ToRecordText(ByVal text As String) As String
        Return (text & "").Replace("&", "&amp;").Replace(",", "&#44;")
    End Function

    Public Function FromRecordText(ByVal text As String) As String
        Return (text & "").Replace("&#44;", ",").Replace("&amp;", "&")
    End Function

    ''' <summary>
    ''' A CSV field that holds a comma or a quote is written in quotes, its quotes doubled.
    ''' </summary>
    Public Function CsvField(ByVal text As String) As String
        If InStr(text, ",") = 0 And InStr(text, """") = 0 Then Return text
        Return """" & text.Replace("""", """""") & """"
    End Function
End Module
