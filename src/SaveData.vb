''' <summary>
''' The settings kept between runs; Main writes it with XmlSerializer when it closes and reads it
''' back when it loads.
''' </summary>
Public Class SaveData
    Public archiveFile As String = ""
    Public pressureUnit As String = ""
    Public temperatureUnit As String = ""
    Public sampleRate As Decimal = 250
    Public CustPressLow As Double = 0
    Public CustPressHigh As Double = 0
    Public custPercentLow As Double = 0
    Public custPercentHigh As Double = 0
End Class
