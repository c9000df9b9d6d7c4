''' <summary>
''' Turns raw sensor counts into pressure and temperature values, and fills the shared lookup tables
''' on Main that drive the unit, sensor family, read-size and address choices. Pressure conversion
''' keeps state: setLow, setHigh, setLowPercent and setHighPercent store a calibration span in
''' module fields. RawToPSI then maps counts linearly using that span and Main.maxCounts.
''' ConvertForGraphics finds a unit's multiplier by matching its name in Main.pressurePulldown, so
''' pressureRanges must have filled those arrays first. Each table-filling routine writes parallel
''' arrays, where the same index pairs a label with its value.
''' </summary>
Module UnitConversion

    ''' <summary>
    ''' Pressure at the low calibration point, in the output units of RawToPSI. Like the other three
    ''' fields, it stays 0 until its setter runs.
    ''' </summary>
    Dim lowIn As Double
    Dim highIn As Double
    ''' <summary>
    ''' Fractions of Main.maxCounts at which the low and high pressures are read. highP must differ
    ''' from lowP, or the slope in RawToPSI becomes infinite or NaN.
    ''' </summary>
    Dim lowP As Double
    Dim highP As Double

    ''' <summary>
    ''' The four setters only store values and should all be called before RawToPSI. If both percent
    ''' setters are skipped, highP - lowP is 0 and the conversion yields an infinite or NaN result.
    ''' </summary>
    Public Sub setLow(ByVal innie As Double)
        lowIn = innie
    End Sub

    Public Sub setHigh(ByVal innie As Double)
        highIn = innie
    End Sub

    Public Sub setLowPercent(ByVal innie As Double)
        lowP = innie
    End Sub

    Public Sub setHighPercent(ByVal innie As Double)
        highP = innie
    End Sub

    ''' <summary>
    ''' Linear map that puts count highP*maxCounts at highIn and count lowP*maxCounts at lowIn. With
    ''' highIn 0.15, lowIn 0, highP 0.9, lowP 0.1 and a maxCounts of 1000, the slope is 0.15/800 =
    ''' 0.0001875 and the offset is 0.15 - 0.16875 = -0.01875. So raw 100 gives 0 and raw 900 gives
    ''' 0.15.
    ''' </summary>
    Public Function RawToPSI(ByVal RawIn As Integer) As Double
        Dim multiplicationFactor As Double
        Dim offset As Double
        RawToPSI = 0 'sets a default value

        ' Read on each call, so a change to Main.maxCounts takes effect at the next conversion
        ' without resetting the calibration.
        Dim maxCounts As Double = Main.maxCounts
        Try
            multiplicationFactor = (highIn - lowIn) / ((highP - lowP) * maxCounts)
            ' Chosen so the high calibration count lands exactly on highIn. The low count then
            ' lands on lowIn, because the slope spans the distance between the two.
            offset = highIn - multiplicationFactor * maxCounts * highP

            RawToPSI = multiplicationFactor * RawIn + offset

            If Double.IsNaN(RawToPSI) Then
                RawToPSI = Double.NaN
            End If

        Catch ex As Exception
            ' Any exception is reported as NaN rather than the default 0, so callers can tell a
            ' failed conversion from a true zero reading.
            RawToPSI = Double.NaN
        End Try

    End Function

    ''' <summary>
    ''' Looks up convertTo in Main.pressurePulldown and scales RawToPSI's result by the matching
    ''' entry in Main.PSItoPressureMult. For "millibar" the search stops at index 1, and the result
    ''' is 68.94757293 times the psi value.
    ''' </summary>
    Public Function ConvertForGraphics(rawIn As Double, convertTo As String) As Double
        Dim index As Integer = 0
        ' -5000 is a sentinel meaning "not yet found". The loop exits only when a match assigns a
        ' real multiplier, so convertTo must equal one of the pulldown strings exactly, case
        ' included, or the index runs past the end of the array.
        Dim mult As Double = -5000
        While mult = -5000
            If convertTo = Main.pressurePulldown(index) Then
                mult = Main.PSItoPressureMult(index)
            Else
                index += 1
            End If

        End While

        ' A multiplier of 0 passes rawIn through unchanged instead of producing 0. No entry set by
        ' pressureRanges uses 0, so the raw and flow entries still go through RawToPSI with a
        ' multiplier of 1.
        If mult = 0 Then
            ConvertForGraphics = rawIn
        Else
            ' CInt rounds to the nearest integer, with halves going to the even neighbour, before
            ' the count reaches RawToPSI; for example, 2.5 becomes 2.
            ConvertForGraphics = mult * RawToPSI(CInt(rawIn))
        End If
    End Function

    ''' <summary>
    ''' Fills four parallel arrays by index: the pulldown label, the factor from psi to that unit,
    ''' the short unit suffix, and a display size taken from small, medSmall or med.
    ''' ConvertForGraphics takes the first matching label, so labels here should stay unique.
    ''' </summary>
    Public Sub pressureRanges()
        Dim small As Integer = 18
        Dim medSmall As Integer = 24
        Dim med As Integer = 27

        Main.pressurePulldown(0) = "psi"
        Main.PSItoPressureMult(0) = 1
        Main.pressureDisplayUnits(0) = "psi"
        Main.pressureDisplaySize(0) = med

        Main.pressurePulldown(1) = "millibar"
        Main.PSItoPressureMult(1) = 68.94757293
        Main.pressureDisplayUnits(1) = "mbar"
        Main.pressureDisplaySize(1) = small

        Main.pressurePulldown(2) = "Pascal"
        Main.PSItoPressureMult(2) = 6894.75729348
        Main.pressureDisplayUnits(2) = "Pa"
        Main.pressureDisplaySize(2) = medSmall

        Main.pressurePulldown(3) = "inches of water @ 20°C"
        Main.PSItoPressureMult(3) = 27.70725836
        Main.pressureDisplayUnits(3) = Chr(34) + "H20"
        Main.pressureDisplaySize(3) = small

        Main.pressurePulldown(4) = "N/cm²"
        Main.PSItoPressureMult(4) = 0.68947573
        Main.pressureDisplayUnits(4) = "N/cm²"
        Main.pressureDisplaySize(4) = medSmall

        Main.pressurePulldown(5) = "mm of Hg @ 0°C"
        Main.PSItoPressureMult(5) = 51.71507548
        Main.pressureDisplayUnits(5) = "mmHg"
        Main.pressureDisplaySize(5) = small

        ' The raw and flow entries keep a multiplier of 1, so ConvertForGraphics returns the psi
        ' value unscaled for them.
        Main.pressurePulldown(6) = "Raw (hex)"
        Main.PSItoPressureMult(6) = 1
        Main.pressureDisplayUnits(6) = "h"
        Main.pressureDisplaySize(6) = med

        Main.pressurePulldown(7) = "Raw(decimal)"
        Main.PSItoPressureMult(7) = 1
        Main.pressureDisplayUnits(7) = "d"
        Main.pressureDisplaySize(7) = med

        Main.pressurePulldown(8) = "Flow (150Pa Only)"
        Main.PSItoPressureMult(8) = 1
        Main.pressureDisplayUnits(8) = "CFM"
        Main.pressureDisplaySize(8) = med
    End Sub

    ''' <summary>
    ''' Pairs each temperature pulldown label with its display suffix at the same index, with
    ''' Chr(176) supplying the degree sign. The two raw entries use "h" and "d" as suffixes, the
    ''' same as the raw pressure entries.
    ''' </summary>
    Public Sub temperUnits()

        Main.temperUnits(0) = "Celsius (" + Chr(176) + "C)"
        Main.temperDisplayUnits(0) = Chr(176) + "C"
        Main.temperUnits(1) = "Fahrenheit(" + Chr(176) + "F)"
        Main.temperDisplayUnits(1) = Chr(176) + "F"
        Main.temperUnits(2) = "Kelvin(" + Chr(176) + "K)"
        Main.temperDisplayUnits(2) = Chr(176) + "K"
        Main.temperUnits(3) = "Raw (hex)"
        Main.temperDisplayUnits(3) = "h"
        Main.temperUnits(4) = "Raw (decimal)"
        Main.temperDisplayUnits(4) = "d"
    End Sub

    ''' <summary>
    ''' Fills the sensor family tables. Each index pairs a combo label with its pressure span in psi
    ''' and the fractions of full count at which the ends of that span are read. These values have
    ''' the shape RawToPSI expects through setHigh, setLow, setHighPercent and setLowPercent.
    ''' </summary>
    Public Sub family()

        Main.FamilyCombo(0) = "1420-P15G (0 to 0.15 psi)"
        Main.familyPressureHigh(0) = 0.15
        Main.familyPressureLow(0) = 0
        Main.familyPressureHighPercent(0) = 0.9
        Main.familyPressureLowPercent(0) = 0.1

        Main.FamilyCombo(1) = "1420-P30G (0 to 0.30 psi)"
        Main.familyPressureHigh(1) = 0.3
        Main.familyPressureLow(1) = 0
        Main.familyPressureHighPercent(1) = 0.9
        Main.familyPressureLowPercent(1) = 0.1

        Main.FamilyCombo(2) = "1420-1P0G (0 to 1.0 psi)"
        Main.familyPressureHigh(2) = 1
        Main.familyPressureLow(2) = 0
        Main.familyPressureHighPercent(2) = 0.9
        Main.familyPressureLowPercent(2) = 0.1

        Main.FamilyCombo(3) = "1420-P15D (-0.15 to 0.15 psi)"
        Main.familyPressureHigh(3) = 0.15
        Main.familyPressureLow(3) = -0.15
        Main.familyPressureHighPercent(3) = 0.9
        Main.familyPressureLowPercent(3) = 0.1

        Main.FamilyCombo(4) = "1420-P30D (-0.30 to 0.30 psi)"
        Main.familyPressureHigh(4) = 0.3
        Main.familyPressureLow(4) = -0.3
        Main.familyPressureHighPercent(4) = 0.9
        Main.familyPressureLowPercent(4) = 0.1

        Main.FamilyCombo(5) = "1420-1P0D (-1.0 to - 1.0 psi)"
        Main.familyPressureHigh(5) = 1
        Main.familyPressureLow(5) = -1
        Main.familyPressureHighPercent(5) = 0.9
        Main.familyPressureLowPercent(5) = 0.1

        Main.FamilyCombo(6) = "1420-P04G (0 to 0.0361 psi)"
        Main.familyPressureHigh(6) = 0.0361
        Main.familyPressureLow(6) = 0
        Main.familyPressureHighPercent(6) = 0.9
        Main.familyPressureLowPercent(6) = 0.1

        ' The custom entry copies Main's custom values at the moment family runs. Later edits to
        ' those values reach this table only if family is called again.
        Main.FamilyCombo(7) = "Custom"
        Main.familyPressureHigh(7) = Main.CustPressHigh
        Main.familyPressureLow(7) = Main.CustPressLow
        Main.familyPressureHighPercent(7) = Main.custPercentHigh
        Main.familyPressureLowPercent(7) = Main.custPercentLow

        Main.FamilyCombo(8) = "1510-001G (0 - 1 PSI Gauge)"
        Main.familyPressureHigh(8) = 1
        Main.familyPressureLow(8) = 0
        Main.familyPressureHighPercent(8) = 0.9
        Main.familyPressureLowPercent(8) = 0.1

        Main.FamilyCombo(9) = "1510-001G (0 - 1 PSI Absolute)"
        Main.familyPressureHigh(9) = 1
        Main.familyPressureLow(9) = 0
        Main.familyPressureHighPercent(9) = 0.9
        Main.familyPressureLowPercent(9) = 0.1

        Main.FamilyCombo(10) = "1510-015G (0 - 15 PSI Gauge)"
        Main.familyPressureHigh(10) = 15
        Main.familyPressureLow(10) = 0
        Main.familyPressureHighPercent(10) = 0.9
        Main.familyPressureLowPercent(10) = 0.1

        Main.FamilyCombo(11) = "1510-015A (0 - 15 PSI Absolute)"
        Main.familyPressureHigh(11) = 15
        Main.familyPressureLow(11) = 0
        Main.familyPressureHighPercent(11) = 0.9
        Main.familyPressureLowPercent(11) = 0.1

        Main.FamilyCombo(12) = "1510-100G (0 - 100 PSI Gauge)"
        Main.familyPressureHigh(12) = 100
        Main.familyPressureLow(12) = 0
        Main.familyPressureHighPercent(12) = 0.9
        Main.familyPressureLowPercent(12) = 0.1

        Main.FamilyCombo(13) = "1510-100A (0 - 100 PSI Absolute)"
        Main.familyPressureHigh(13) = 100
        Main.familyPressureLow(13) = 0
        Main.familyPressureHighPercent(13) = 0.9
        Main.familyPressureLowPercent(13) = 0.1

        Main.FamilyCombo(14) = "1510-N15G (-15 - 0 PSI Gauge)"
        Main.familyPressureHigh(14) = 0
        Main.familyPressureLow(14) = -15
        Main.familyPressureHighPercent(14) = 0.9
        Main.familyPressureLowPercent(14) = 0.1

        ' Spans for sensors labelled in other units are stored converted to psi; for example, 1
        ' bar is stored as 14.50378 psi in entry 17.
        Main.FamilyCombo(15) = "1610-1P4G-1012-011 (-5 - 100 cmH20 Gauge)"
        Main.familyPressureHigh(15) = 1.43
        Main.familyPressureLow(15) = -0.071117
        Main.familyPressureHighPercent(15) = 0.9
        Main.familyPressureLowPercent(15) = 0.1

        Main.FamilyCombo(16) = "1610-2P1G-1012-011 (0 - 150 cmH20 Gauge)"
        Main.familyPressureHigh(16) = 2.1335
        Main.familyPressureLow(16) = 0
        Main.familyPressureHighPercent(16) = 0.9
        Main.familyPressureLowPercent(16) = 0.1

        Main.FamilyCombo(17) = "1610-015G-1012-011 (0 - 1 bar Gauge)"
        Main.familyPressureHigh(17) = 14.50378
        Main.familyPressureLow(17) = 0
        Main.familyPressureHighPercent(17) = 0.9
        Main.familyPressureLowPercent(17) = 0.1

        Main.FamilyCombo(18) = "1610-030G-1012-011 (0 - 2 bar Gauge)"
        Main.familyPressureHigh(18) = 29.008
        Main.familyPressureLow(18) = 0
        Main.familyPressureHighPercent(18) = 0.9
        Main.familyPressureLowPercent(18) = 0.1

        Main.FamilyCombo(19) = "1610-145G-1012-011 (0 - 10 bar Gauge)"
        Main.familyPressureHigh(19) = 145.0378
        Main.familyPressureLow(19) = 0
        Main.familyPressureHighPercent(19) = 0.9
        Main.familyPressureLowPercent(19) = 0.1

        Main.FamilyCombo(20) = "1440-600G (0 - 600Pa Gauge)"
        Main.familyPressureHigh(20) = 0.087023
        Main.familyPressureLow(20) = 0
        Main.familyPressureHighPercent(20) = 0.9
        Main.familyPressureLowPercent(20) = 0.1

        Main.FamilyCombo(21) = "1440-250D (-250 to 250Pa Gauge)"
        Main.familyPressureHigh(21) = 0.036259
        Main.familyPressureLow(21) = -0.036259
        Main.familyPressureHighPercent(21) = 0.9
        Main.familyPressureLowPercent(21) = 0.1

        Main.FamilyCombo(22) = "1440-0250G (0 to 250Pa Gauge)"
        Main.familyPressureHigh(22) = 0.036259
        Main.familyPressureLow(22) = 0
        Main.familyPressureHighPercent(22) = 0.9
        Main.familyPressureLowPercent(22) = 0.1

        Main.FamilyCombo(23) = "1440-2500G (0 to 2500Pa Gauge)"
        Main.familyPressureHigh(23) = 0.362594
        Main.familyPressureLow(23) = 0
        Main.familyPressureHighPercent(23) = 0.9
        Main.familyPressureLowPercent(23) = 0.1

        Main.FamilyCombo(24) = "1440-0500G (0 to 500Pa Gauge)"
        Main.familyPressureHigh(24) = 0.072518868865
        Main.familyPressureLow(24) = 0
        Main.familyPressureHighPercent(24) = 0.9
        Main.familyPressureLowPercent(24) = 0.1

        Main.FamilyCombo(25) = "1610-1P0GG (0 to 1 PSI Gauge)"
        Main.familyPressureHigh(25) = 1
        Main.familyPressureLow(25) = 0
        Main.familyPressureHighPercent(25) = 0.9
        Main.familyPressureLowPercent(25) = 0.1

        Main.FamilyCombo(26) = "1440-0150D (-150 to 150Pa Gauge)"
        Main.familyPressureHigh(26) = 0.021755660659
        Main.familyPressureLow(26) = -0.021755660659
        Main.familyPressureHighPercent(26) = 0.9
        Main.familyPressureLowPercent(26) = 0.1
    End Sub

    ''' <summary>
    ''' readValues holds the byte count, 1 through 4, for the label at the same index in reads.
    ''' </summary>
    Public Sub readCmbo()

        Main.reads(0) = "One Byte Read"
        Main.readValues(0) = 1
        Main.reads(1) = "Two Byte Read"
        Main.readValues(1) = 2
        Main.reads(2) = "Three Byte Read"
        Main.readValues(2) = 3
        Main.reads(3) = "Four Byte Read"
        Main.readValues(3) = 4
    End Sub

    ''' <summary>
    ''' addy holds the numeric value for the label at the same index in addrs. Entries 0 to 5 are
    ''' the decimal forms of the hex addresses shown in their labels; for example, 0x28 is 40.
    ''' </summary>
    Public Sub addresses()
        Main.addrs(0) = "Address 0x28"
        Main.addrs(1) = "Address 0x38"
        Main.addrs(2) = "Address 0x48"
        Main.addrs(3) = "Address 0x58"
        Main.addrs(4) = "Address 0x68"
        Main.addrs(5) = "Address 0x78"
        Main.addrs(6) = "Address Open"

        Main.addy(0) = 40
        Main.addy(1) = 56
        Main.addy(2) = 72
        Main.addy(3) = 88
        Main.addy(4) = 104
        Main.addy(5) = 120
        Main.addy(6) = 41
    End Sub

    ''' <summary>
    ''' Fixed linear scale with no calibration state. Raw 0 gives -50, and raw 512 gives
    ''' 512*0.09765628 - 50, about 0.0000154 °C. The -400 set first is always overwritten by the
    ''' next line.
    ''' </summary>
    Public Function RawToC(ByVal rawIn As Integer) As Double
        RawToC = -400

        RawToC = rawIn * 0.09765628 - 50

    End Function

    ''' <summary>
    ''' Builds on RawToC, so raw 0 gives -50*9/5 + 32 = -58 °F.
    ''' </summary>
    Public Function rawToF(ByVal rawIn As Integer) As Double
        rawToF = -1400

        rawToF = RawToC(rawIn) * 9 / 5 + 32

    End Function

    ''' <summary>
    ''' Offsets RawToC by 273.15, so raw 0 gives 223.15.
    ''' </summary>
    Public Function rawToK(ByVal rawIn As Integer) As Double
        rawToK = -1400

        rawToK = RawToC(rawIn) + 273.15

    End Function
    ''' <summary>
    ''' Maps a status code to its constant name for display. 0 means no error and failures are
    ''' negative. Any code not listed, positive ones included, returns Unknown_ERR.
    ''' </summary>
    Public Function MCP2221aError(errorNum As Integer) As String
        Select Case errorNum
            Case 0
                MCP2221aError = "E_NO_ERR"
            Case -1
                MCP2221aError = "E_ERR_UNKOWN_ERROR"
            Case -2
                MCP2221aError = "E_ERR_CMD_FAILED"
            Case -3
                MCP2221aError = "E_ERR_INVALID_HANDLE"
            Case -4
                MCP2221aError = "E_ERR_INVALID_PARAMETER"
            Case -5
                MCP2221aError = "E_ERR_INVALID_PASS"
            Case -6
                MCP2221aError = "E_ERR_PASSWORD_LIMIT_REACHED"
            Case -7
                MCP2221aError = "E_ERR_FLASH_WRITE_PROTECTED"
            Case -10
                MCP2221aError = "E_ERR_NULL"
            Case -11
                MCP2221aError = "E_ERR_DESTINATION_TOO_SMALL"
            Case -12
                MCP2221aError = "E_ERR_INPUT_TOO_LARGE"
            Case -13
                MCP2221aError = "E_ERR_FLASH_WRITE_FAILED"
            Case -14
                MCP2221aError = "E_ERR_MALLOC"
            Case -101
                MCP2221aError = "E_ERR_NO_SUCH_INDEX"
            Case -103
                MCP2221aError = "E_ERR_DEVICE_NOT_FOUND"
            Case -104
                MCP2221aError = "E_ERR_INTERNAL_BUFFER_TOO_SMALL"
            Case -105
                MCP2221aError = "E_ERR_OPEN_DEVICE_ERROR"
            Case -106
                MCP2221aError = "E_ERR_CONNECTION_ALREADY_OPENED"
            Case -107
                MCP2221aError = "E_ERR_CLOSE_FAILED"
            Case -301
                MCP2221aError = "E_ERR_RAW_TX_TOO_LARGE"
            Case -302
                MCP2221aError = "E_ERR_RAW_TX_COPYFAILED"
            Case -303
                MCP2221aError = "E_ERR_RAW_RX_COPYFAILED"
            Case -401
                MCP2221aError = "E_ERR_INVALID_SPEED"
            Case -402
                MCP2221aError = "E_ERR_SPEED_NOT_SET"
            Case -403
                MCP2221aError = "E_ERR_INVALID_BYTE_NUMBER"
            Case -404
                MCP2221aError = "E_ERR_INVALID_ADDRESS"
            Case -405
                MCP2221aError = "E_ERR_I2C_BUSY"
            Case -406
                MCP2221aError = "E_ERR_I2C_READ_ERROR"
            Case -407
                MCP2221aError = "E_ERR_ADDRESS_NACK"
            Case -408
                MCP2221aError = "E_ERR_TIMEOUT"
            Case -409
                MCP2221aError = "E_ERR_TOO_MANY_RX_BYTES"
            Case -410
                MCP2221aError = "E_ERR_COPY_RX_DATA_FAILED"
            Case -411
                MCP2221aError = "E_ERR_NO_EFFECT"
            Case -412
                MCP2221aError = "E_ERR_COPY_TX_DATA_FAILED"
            Case -413
                MCP2221aError = "E_ERR_INVALID_PEC"
            Case -414
                MCP2221aError = "E_ERR_BLOCK_SIZE_MISMATCH"
            Case Else
                MCP2221aError = "Unknown_ERR"
        End Select
    End Function

End Module
