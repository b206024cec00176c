Module Module2
    Public dc As Integer
    Public dp As Double
    Public oFin As Double
    ''' <summary>
    ''' VB.NET applies the As clause to both, so dr and dt are Integer.
    ''' </summary>
    Public dr, dt As Integer
    Public curCodes() As String = {"USD", "EUR", "GBP", "AUD", "CAD", "CHF", "CNY", "DKK", "HKD", "INR", "JPY", "MXN", "MYR", "NOK", "NTD", "NZD", "RUB", "SEK", "SGD", "ZAR"}
End Module
