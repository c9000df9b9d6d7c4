' Stand-in for a Devantech USB-ISS with one pressure sensor behind it (a device: not rebuilt).
' It talks on standard input and output, so that socat can join it to a pseudo-terminal:
'   UsbIss.exe PRESSURE_COUNT TEMPERATURE_COUNT ADDRESS     (address as 0x28 or 40)
' Every command is 4 bytes. The version command (0x5A 0x01 ...) gets 3 bytes, module id 7 first.
' An I2C read (0x55, address*2+1, register, n) at the sensor's address gets the first n bytes of
' its frame: two status bits (zero) and a 14-bit pressure count, then an 11-bit temperature count
' in the top bits of the next two bytes. Anything else gets no answer.
Module UsbIss

    Sub Main(args As String())
        Dim pressure As Integer = CInt(args(0))
        Dim temperature As Integer = CInt(args(1))
        Dim address As Integer = If(args(2).StartsWith("0x"), Convert.ToInt32(args(2).Substring(2), 16), CInt(args(2)))
        Dim frame As Byte() = {CByte(pressure >> 8 And &H3F), CByte(pressure And &HFF), CByte(temperature >> 3 And &HFF), CByte((temperature And 7) << 5)}
        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim command(3) As Byte
        While readCommand(input, command)
            If command(0) = &H5A And command(1) = &H1 Then
                ' Module id 7, firmware version 2, I2C mode 0x40.
                output.Write(New Byte() {7, 2, &H40}, 0, 3)
            ElseIf command(0) = &H55 And command(1) = address * 2 + 1 Then
                output.Write(frame, 0, Math.Min(CInt(command(3)), frame.Length))
            End If
            output.Flush()
        End While
    End Sub

    Private Function readCommand(input As IO.Stream, command As Byte()) As Boolean
        Dim got As Integer = 0
        While got < command.Length
            Dim n As Integer = input.Read(command, got, command.Length - got)
            If n = 0 Then Return False
            got += n
        End While
        Return True
    End Function

End Module
