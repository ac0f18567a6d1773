Partial Public Class Plugin
    Inherits System.Windows.Forms.Form
    Implements SEFITPlugInAPI.IPlugin

    Public Function PolygonArea(ByRef x As Double(), ByRef y As Double(), ByRef edgeCount As Integer) As Double

        Dim area As Double = 0
        ' Starting at the last corner includes the closing edge back to corner 1.
        Dim j = edgeCount

        ' Corners are read at indices 1 to edgeCount; index 0 is skipped.
        For i As Integer = 1 To edgeCount
            area += (x(j) + x(i)) * (y(j) - y(i))
            j = i
        Next

        Return System.Math.Abs(area / 2)

    End Function

End Class
