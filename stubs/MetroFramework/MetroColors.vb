' Stand-in for the MetroFramework UI library, serving only the members the program uses.
' The palette colours the program reads, plus the font every control's size and weight map to.
Namespace MetroFramework

    Public NotInheritable Class MetroColors
        Private Sub New()
        End Sub

        Public Shared ReadOnly Property Black As Color = Color.FromArgb(0, 0, 0)
        Public Shared ReadOnly Property White As Color = Color.FromArgb(255, 255, 255)
        Public Shared ReadOnly Property Silver As Color = Color.FromArgb(190, 190, 190)
        Public Shared ReadOnly Property Blue As Color = Color.FromArgb(0, 174, 219)
        Public Shared ReadOnly Property Purple As Color = Color.FromArgb(124, 65, 153)
    End Class

    ' Turns a size (Small/Medium/Tall = 0/1/2) and a weight (Light/Regular/Bold = 0/1/2) into a Segoe UI font.
    Friend Module MetroFonts
        Friend Function Create(size As Integer, weight As Integer) As Font
            Dim pixels As Single = If(size <= 0, 12.0F, If(size = 1, 14.0F, 18.0F))
            Dim family As String = If(weight = 0, "Segoe UI Light", "Segoe UI")
            Dim style As FontStyle = If(weight >= 2, FontStyle.Bold, FontStyle.Regular)
            Return New Font(family, pixels, style, GraphicsUnit.Pixel)
        End Function
    End Module

End Namespace
