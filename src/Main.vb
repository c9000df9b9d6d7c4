' Designer-side part of the Main form that holds its shared state: the controls, parallel lookup
' arrays for pressure and temperature units, pressure limits per family and addresses, the flags
' and timers for sampling and recording, the buffers for averaging and taring, and the USB-to-I2C
' and MCP2221 device objects. It also holds the constructor and the Dispose override. Other
' members of the class read and fill these fields.
Imports System.IO.Ports
Imports System.ComponentModel
Imports HidSharp
Imports MCP2221IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DemoBTN As Button
    Friend WithEvents ReadTypeBox As ComboBox
    Friend WithEvents SaveBox As GroupBox

    ''' <summary>
    ''' In VB the number in parentheses is the upper bound, so each of these arrays has nine slots,
    ''' indices 0 through 8.
    ''' </summary>
    Public pressurePulldown(8) As String
    Public PSItoPressureMult(8) As Double
    Public pressureDisplayUnits(8) As String
    Public pressureDisplaySize(8) As Integer
    ''' <summary>
    ''' The upper bound is 26, so each family array has 27 slots, indices 0 through 26.
    ''' </summary>
    Public familyPressureHigh(26) As Double
    Public familyPressureHighPercent(26) As Double
    Public familyPressureLow(26) As Double
    Public familyPressureLowPercent(26) As Double
    Public FamilyCombo(26) As String

    Public temperUnits(4) As String
    Public temperDisplayUnits(4) As String
    Public addrs(6) As String
    Public addy(6) As Integer
    Public reads(3) As String
    Public readValues(3) As Integer
    Public comport As String

    ''' <summary>
    ''' fileNameXML begins with a backslash, so appending it directly to homeDirectory gives a path
    ''' with exactly one separator.
    ''' </summary>
    Private homeDirectory As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\SoldaVik"
    Public stationdata As New SaveData
    Private fileNameXML As String = "\RenveLio.txt"
    Private notblock As Boolean = True
    Private stopAsking1 As Boolean = False
    Private stopAsking2 As Boolean = False
    Private stopAsking3 As Boolean = False

    Private sampling As Boolean = False
    Public recording As Boolean = False
    Public partAddress As Integer
    ''' <summary>
    ''' Field initializers like these run when the form is constructed, before InitializeComponent
    ''' in Sub New, so the objects exist before any control event fires.
    ''' </summary>
    Public usbToI2c As New Devantech
    Public dataIn As New sampleData
    Private archiveType As Integer

    Private sampleCount As Integer = 0
    Private endTime As DateTime
    Private nextSample As DateTime
    Private save2Disk As New SaveMe
    Private samplesTaken As Integer = 0
    Private minutesPassed As Integer = 0
    Private stopTime As DateTime = DateTime.Now

    Private showAllComPorts As Boolean = False
    Public showTemp As Boolean = False
    Public textMsg As String
    Public FormActivated As Boolean = True
    Public custPercentHigh As Double = 0
    Public custPercentLow As Double = 0
    Public CustPressHigh As Double = 0
    Public CustPressLow As Double = 0
    Public versionNum As String = ""
    Public appendDataFile As Integer = 0
    Public CustomIndexVal As Integer


    Private firstSampleAvg As Boolean = False
    ''' <summary>
    ''' The array is declared without a size and stays Nothing until it is ReDim'd.
    ''' </summary>
    Private samples() As Double
    Private sampIndex As Integer
    Private firstSampleAvgPressure As Boolean = False
    ''' <summary>
    ''' The upper bound is 20, giving 21 slots for pressure samples.
    ''' </summary>
    Private samplesPressure(20) As Double
    Private sampIndexPressure As Integer
    Public tareValue As Integer = 0
    Public tarred As Boolean = False

    Private PressureUnitSelection As Integer
    Private showRecWindow As Boolean = True
    ''' <summary>
    ''' The client height to restore when the recording section is shown again.
    ''' </summary>
    Private recWindowHeight As Integer
    Private lineGraph As GraphForm
    Private barGraph As GraphForm

    Public PID As UInt16
    Public VID As UInt16

    Public USBHandle As IntPtr
    Public NewPek As String = "miniPek"
    Public miniPek2 As String = "miniPek2"
    Public Numberofdevices As Integer = 0

    ''' <summary>
    ''' 2 ^ 14 is computed as the Double 16384 and then stored in the Long as 16384.
    ''' </summary>
    Public maxCounts As Long = 2 ^ 14   ''Maximum number of counts for the miniPek
    Public hts As Boolean = False
    Public LP As Boolean = False
    Public R3241 As Boolean = False
    Private Myversion As Version

    Public MCP As New MCP2221_CLASS(0, 0)
    Public Flow As New airFlow

    Private handleString As String
    Private miniPekIns As Integer = 0
    Private HTSInit As Boolean = False
    Private CMmode3241 As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes sure the base form's Dispose still runs even if disposing the
        ' components throws.
        Try
            ' When disposing is False, as on the finalizer path, the managed container is skipped
            ' and only the base cleanup runs.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
