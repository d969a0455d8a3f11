' Stand-in for Excel's COM automation object, which CurvaVul makes with
' CreateObject("Excel.Application") for its worksheet function NormSDist. The standard normal
' distribution function is handed on to MathNet.Numerics.
Namespace Global.Microsoft.Office.Interop.Excel

    <System.Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application

        Public Function NormSDist(ByVal z As Double) As Double
            Return MathNet.Numerics.Distributions.Normal.CDF(0, 1, z)
        End Function

    End Class

End Namespace
