''' <summary>
''' One sample as getSample fills it: the bytes read, the display units, and the decoded status,
''' pressure and temperature counts (-1 when not read).
''' </summary>
Public Class sampleData
    Public byte0 As String
    Public byte1 As String
    Public byte2 As String
    Public byte3 As String
    Public Punits As String
    Public Tunits As String
    Public Status As Integer
    Public pressure As Integer
    Public temperature As Integer
End Class
