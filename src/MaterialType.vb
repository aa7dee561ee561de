''' <summary>
''' Holds a material's name, density and Z-factor, defaulting to unit values.
''' </summary>
Public Class MaterialType
    Public MaterialName As String
    Public Density As Double
    Public ZFactor As Double
    Public Sub New()
        MaterialName = "UnitMat0"
        Density = 1.0# 'g/cm^3
        ZFactor = 1.0#
    End Sub
End Class
