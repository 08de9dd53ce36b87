' Each paint loads the font file into a fresh collection, builds a 72-point font from its first
' family, and draws three colored strings on the form. The font and families are disposed right
' after drawing, while the collection stays in a field until the next paint replaces it.
Imports System.Drawing.Text

Public Class Form3

    ' The collection of the last paint, disposed at the next one: under libgdiplus, disposing
    ' the newest collection at once breaks the fonts of Form2's labels.
    Private pfAnterior As System.Drawing.Text.PrivateFontCollection

    Private Sub btnUsarFonte_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub Form3_Paint(ByVal sender As System.Object, _
                            ByVal e As System.Windows.Forms.PaintEventArgs) _
                            Handles MyBase.Paint

        Dim pf As New System.Drawing.Text.PrivateFontCollection
        pf.AddFontFile("c:\dados\pussyfoo.ttf")
        Dim familias() As System.Drawing.FontFamily = pf.Families
        Dim nome As String = familias(0).Name

        ' Looking the family up by name within pf binds it to the private collection rather than
        ' to installed fonts.
        Dim familiaFonte As New FontFamily(nome, pf)
        Dim drawFont As New Font(familiaFonte, 72, FontStyle.Regular)
        e.Graphics.DrawString("Lanvevio", drawFont, Brushes.Blue, 150, 20)
        e.Graphics.DrawString("Quase", drawFont, Brushes.Red, 70, 120)
        e.Graphics.DrawString("Tudo para VB", drawFont, Brushes.Green, 5, 220)
        drawFont.Dispose()
        familiaFonte.Dispose()
        For Each familia As FontFamily In familias
            familia.Dispose()
        Next
        If pfAnterior IsNot Nothing Then pfAnterior.Dispose()
        pfAnterior = pf
    End Sub
End Class
