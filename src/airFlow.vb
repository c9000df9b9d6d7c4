''' <summary>
''' Air flow through a flow element from the differential pressure across it, by the square-root
''' law Q = K * Sqrt(dP).
''' </summary>
Public Class airFlow
    ''' <summary>
    ''' K, the flow in CFM at 1 Pa. From Q = Cd * A * Sqrt(2 * dP / rho) for a 1 inch (25.4 mm)
    ''' orifice with discharge coefficient 0.61 in air of 1.204 kg/m³ (20 °C): 3.986E-4 m³/s per
    ''' root pascal, times 2118.88 CFM per m³/s. So 150 Pa gives about 10.3 CFM.
    ''' </summary>
    Public Const cfmPerRootPascal As Double = 0.8446

    ''' <summary>A negative pressure is flow the other way, so it gives a negative flow.</summary>
    Public Function CFM(pascals As Double) As Double
        Return Math.Sign(pascals) * cfmPerRootPascal * Math.Sqrt(Math.Abs(pascals))
    End Function
End Class
