' Drives a serial device at 19200 baud with 8 data bits, no parity and two stop bits. One shared
' byte array holds both commands and replies, so getData returns bytes of the latest reply.
' standardReadData writes a four-byte read command carrying the address from MakeAddress, then
' readData pulls the reply in byte by byte. A failure stops Main's update timer and resets Main's
' buttons. areYouUSBISS probes a port with its own command and closes it again.
Imports System.IO.Ports

Public Class Devantech
    Dim dtech As New SerialPort

    ''' <summary>
    ''' Holds 11 bytes at indices 0 to 10, and each reply overwrites the command sent just before
    ''' it.
    ''' </summary>
    Public data(10) As Byte

    Public Sub openPort(ByVal com As String, ByVal ignoreError As Boolean)
        If dtech.IsOpen = True Then closePort()
        Try
            dtech.PortName = com
            dtech.BaudRate = 19200
            dtech.Parity = Parity.None
            dtech.DataBits = 8
            dtech.StopBits = IO.Ports.StopBits.Two
            dtech.Open()
            ' Each Read after this waits at most 100 ms before throwing TimeoutException.
            dtech.ReadTimeout = 100
        Catch ex As Exception
            If ignoreError = False Then
                MsgBox("Error Opening Com Port", MsgBoxStyle.Critical)

            End If
        End Try
    End Sub
    Public Sub closePort()
        dtech.Close()
    End Sub
    Public Function isOpen() As Boolean
        isOpen = dtech.IsOpen
    End Function
    ''' <summary>
    ''' Returns True only if all byteCount reply bytes arrive, and False otherwise.
    ''' </summary>
    Public Function standardReadData(byteCount As Integer, address As Integer)
        standardReadData = False

        Try
            If dtech.IsOpen = False Then dtech.Open()

            data(0) = &H55
            data(1) = MakeAddress(False)
            data(2) = &H0
            data(3) = byteCount
            dtech.Write(data, 0, 4)
            standardReadData = readData(byteCount)

        Catch ex As Exception
            Main.updateTimer.Dispose()
            Main.updateTimer.Stop()
            Main.Enabled = False
            MsgBox("Device Read Error", MsgBoxStyle.ApplicationModal)
            Main.Enabled = True
            If Not Main.singleRead.Checked Then Main.button1Manager()
            Main.comportFinder()
            Main.enableButton1()


        End Try
    End Function
    Private Function readData(byteCnt As Integer)

        If dtech.IsOpen = False Then dtech.Open()
        ' Reading one byte per call means a short reply fails at the first missing byte.
        For i As Integer = 0 To byteCnt - 1
            Try
                dtech.Read(data, i, 1)
            Catch ex As Exception
                Main.updateTimer.Dispose()
                MsgBox("Device Read Error", MsgBoxStyle.ApplicationModal)
                If Not Main.singleRead.Checked Then Main.button1Manager()
                Return False
            End Try
        Next
        Return True
    End Function
    ''' <summary>
    ''' An index outside 0 to 10 returns -1 rather than throwing.
    ''' </summary>
    Public Function getData(a As Integer)
        Try
            getData = data(a)
        Catch ex As Exception
            getData = -1
        End Try
    End Function
    Public Function MakeAddress(write As Boolean)
        Dim addr As Integer = 0
        Dim op As Integer = 1
        If write = True Then op = 0
        ' The low bit marks direction, so partAddress 80 gives 161 for a read and 160 for a write.
        addr = Main.partAddress * 2 + op
        MakeAddress = addr
    End Function

    Public Function areYouUSBISS(ByVal comport As String) As Boolean
        If dtech.IsOpen = True Then closePort()
        openPort(comport, True)
        areYouUSBISS = False
        Dim replyLength As Integer = 3
        data(0) = &H5A
        data(1) = &H1
        data(2) = &H0
        data(3) = replyLength
        dtech.Write(data, 0, 4)
        ' The reply (module id 7 first) overwrites the command; a port that does not answer
        ' leaves data(0) at &H5A.
        Try
            dtech.Read(data, 0, replyLength)
        Catch ex As TimeoutException
        End Try
        If data(0) = &H7 Then areYouUSBISS = True
        closePort()

    End Function


End Class
