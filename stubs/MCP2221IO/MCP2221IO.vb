' Stand-in for the MCP2221IO library, which no registry serves: only the members that
' MCP2221_CLASS calls. It speaks the MCP2221's 64-byte HID commands (from the chip's datasheet)
' to the USB device that HidSharp finds.
Imports Microsoft.Extensions.Logging

Namespace MCP2221IO

    ''' <summary>A 7-bit I2C address; the bus byte is this shifted left, plus 1 for a read.</summary>
    Public Class I2cAddress
        Public ReadOnly Value As Byte
        Public Sub New(address As Integer)
            Value = CByte(address And &H7F)
        End Sub
    End Class

    Public Class Device
        Private ReadOnly logger As ILogger(Of Device)
        Private ReadOnly hid As Usb.HidSharpHidDevice

        Public Sub New(logger As ILogger(Of Device), hidDevice As Usb.HidSharpHidDevice)
            Me.logger = logger
            hid = hidDevice
        End Sub

        Public Sub Open()
            hid.Open()
        End Sub

        ''' <summary>Reset Chip (0x70 0xAB 0xCD 0xEF): the chip re-enumerates and sends no reply.</summary>
        Public Sub Reset()
            hid.Send(New Byte() {&H70, &HAB, &HCD, &HEF}, False)
            hid.Close()
        End Sub

        Public ReadOnly Property UsbManufacturerDescriptor As String
            Get
                Return hid.Device.GetManufacturer()
            End Get
        End Property

        Public ReadOnly Property UsbSerialNumberDescriptor As String
            Get
                Return hid.Device.GetSerialNumber()
            End Get
        End Property

        ''' <summary>I2C Read Data (0x91) starts the transfer; Get I2C Data (0x40) returns the bytes.</summary>
        Public Function I2cReadData(address As I2cAddress, count As UShort) As List(Of Byte)
            Check(hid.Send(New Byte() {&H91, CByte(count And &HFF), CByte(count >> 8), CByte(address.Value << 1 Or 1)}))
            Dim reply As Byte() = hid.Send(New Byte() {&H40})
            ' Byte 1 is 0 on success; byte 3 is the count read, 127 when the read failed.
            If reply(1) <> 0 OrElse reply(3) > 60 Then Throw New IO.IOException("I2C read failed at address " & address.Value)
            logger.LogDebug("Read {0} bytes at 0x{1:X2}", reply(3), address.Value)
            Return reply.Skip(4).Take(reply(3)).ToList()
        End Function

        ''' <summary>I2C Write Data (0x90): length, bus address, then up to 60 data bytes.</summary>
        Public Sub I2cWriteData(address As I2cAddress, data As IList(Of Byte))
            Dim command As New List(Of Byte) From {&H90, CByte(data.Count And &HFF), CByte(data.Count >> 8), CByte(address.Value << 1)}
            command.AddRange(data)
            Check(hid.Send(command.ToArray()))
        End Sub

        Private Sub Check(reply As Byte())
            If reply(1) <> 0 Then Throw New IO.IOException("MCP2221 command 0x" & reply(0).ToString("X2") & " refused: " & reply(1))
        End Sub
    End Class

    Namespace Usb
        ''' <summary>The HID link: each command and each reply is one 64-byte report.</summary>
        Public Class HidSharpHidDevice
            Private ReadOnly logger As ILogger(Of HidSharpHidDevice)
            Private stream As HidSharp.HidStream
            Public ReadOnly Device As HidSharp.HidDevice

            Public Sub New(logger As ILogger(Of HidSharpHidDevice), device As HidSharp.HidDevice)
                Me.logger = logger
                Me.Device = device
            End Sub

            Public Sub Open()
                If stream Is Nothing Then stream = Device.Open()
            End Sub

            Public Sub Close()
                If stream IsNot Nothing Then stream.Dispose()
                stream = Nothing
            End Sub

            ''' <summary>Sends one report (report ID 0, then the 64 command bytes) and returns the 64-byte reply.</summary>
            Public Function Send(command As Byte(), Optional expectReply As Boolean = True) As Byte()
                Open()
                Dim report(64) As Byte
                Array.Copy(command, 0, report, 1, command.Length)
                stream.Write(report)
                If Not expectReply Then Return Nothing
                Dim reply As Byte() = stream.Read()
                logger.LogDebug("Command 0x{0:X2}, reply 0x{1:X2}", command(0), reply(1))
                ' Drop the report ID byte.
                Return reply.Skip(1).ToArray()
            End Function
        End Class
    End Namespace

End Namespace
