Imports System.GC
Imports System
Imports Microsoft.Extensions
Imports Microsoft.Extensions.Logging
Public Class MCP2221_CLASS

    Private ReadOnly _loggerFactory As ILoggerFactory
    Dim VID_local As Integer = &HD8
    Dim PID_local As Integer = &HEC79


    Public Class MCPINFO
        Public manufacturer As String
        Public descriptor As String
        Public serial As String
        Public PID As Integer
        Public VID As Integer
        Public setup As Boolean = False
    End Class

    Private InterfaceData As New MCPINFO
    Dim serialNumber As String = Nothing

    Private hidSharpHidDeviceLogger As Microsoft.Extensions.Logging.ILogger(Of MCP2221IO.Usb.HidSharpHidDevice)
    Private mcp2221DeviceLogger As Microsoft.Extensions.Logging.ILogger(Of MCP2221IO.Device)
    Private hidDevice As HidSharp.HidDevice
    Private mcp2221Device As MCP2221IO.Device = Nothing
    Private hidSharpHidDevice As MCP2221IO.Usb.HidSharpHidDevice = Nothing


    Public Sub New(VID As Integer, PID As Integer)
        Try
            _loggerFactory = LoggerFactory.Create(Sub(builder)
                                                      builder.AddConsole()
                                                      builder.SetMinimumLevel(LogLevel.Debug)
                                                  End Sub)

            VID_local = VID
            PID_local = PID

            hidSharpHidDeviceLogger = _loggerFactory.CreateLogger(Of MCP2221IO.Usb.HidSharpHidDevice)()
            mcp2221DeviceLogger = _loggerFactory.CreateLogger(Of MCP2221IO.Device)()

            hidDevice = HidSharp.DeviceList.Local.GetHidDeviceOrNull(VID_local, PID_local, Nothing, serialNumber)

            hidSharpHidDevice = New MCP2221IO.Usb.HidSharpHidDevice(hidSharpHidDeviceLogger, hidDevice)
            mcp2221Device = New MCP2221IO.Device(mcp2221DeviceLogger, hidSharpHidDevice)

            InterfaceData.PID = PID_local
            InterfaceData.VID = VID_local

            If Not setUpCom() Then
                failNotSetUP()

            End If

        Catch ex As Exception

            InterfaceData.setup = False

        End Try

    End Sub


    Public Function setUpCom()
        Dim returnVal As Boolean = True

        If hidDevice IsNot Nothing Then

            Try

                mcp2221Device.Open()

                With InterfaceData

                    .manufacturer = mcp2221Device.UsbManufacturerDescriptor
                    .descriptor = mcp2221Device.UsbManufacturerDescriptor
                    .serial = mcp2221Device.UsbSerialNumberDescriptor

                End With

            Catch ex As Exception

                returnVal = False

            End Try

        Else

            returnVal = False

        End If

        InterfaceData.setup = returnVal

        Return returnVal

    End Function
    Function getManufacturer()

        Return InterfaceData.manufacturer

    End Function

    Function getDescriptor()

        Return InterfaceData.descriptor

    End Function
    Function getPID()

        Return InterfaceData.PID

    End Function
    Function getVID()

        Return InterfaceData.VID

    End Function
    Function getSerial()

        Return InterfaceData.serial

    End Function

    Function readI2C(address As UInt32, amtToRead As Integer) As List(Of Byte)
        Dim returnValue As New List(Of Byte)

        Try

            failNotSetUP()
            Dim address_object As New MCP2221IO.I2cAddress(address)

            mcp2221Device.Open()

            returnValue = mcp2221Device.I2cReadData(address_object, CUShort(amtToRead))

        Catch ex As Exception

            reset()
        End Try

        Return returnValue

    End Function
    Sub reset()
        Try
            mcp2221Device.Reset()
        Catch ex As Exception

        End Try

    End Sub

    Function writeI2C(address As UInt32, data As List(Of Byte))

        Dim returnValue As Boolean = True
        Try

            failNotSetUP()
            Dim address_object As New MCP2221IO.I2cAddress(address)

            mcp2221Device.I2cWriteData(address_object, data)

        Catch ex As Exception

            returnValue = False

        End Try

        Return returnValue

    End Function
    Function writeI2C(address As UInt32, data As Byte)

        Dim returnValue As Boolean = True
        Dim writeBytes As New List(Of Byte)
        Try

            failNotSetUP()
            Dim address_object As New MCP2221IO.I2cAddress(address)

            writeBytes.Add(data)

            mcp2221Device.I2cWriteData(address_object, writeBytes)

        Catch ex As Exception

            returnValue = False

        End Try

        Return returnValue

    End Function
    Function amIsetup()
        Return InterfaceData.setup
    End Function
    Private Sub failNotSetUP()
        If InterfaceData.setup = False Then 'if not set up then throw an exception
            Throw New Exception("NOT SET UP")

        End If

    End Sub


End Class
