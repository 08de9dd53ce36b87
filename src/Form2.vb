' Each paint loads a TrueType file into a new private font collection and gives its first family
' to both labels, at 28 and 20 points.
Imports System.Drawing.Text

Public Class Form2

    ' The collection the labels' fonts come from; it must live as long as those fonts.
    Private fonteAtual As System.Drawing.Text.PrivateFontCollection

    Private Sub Form2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim fonte As New System.Drawing.Text.PrivateFontCollection
        fonte.AddFontFile("c:\dados\PUSSYFOO.ttf")
        ' Captured before reassignment so the replaced fonts can be disposed once the labels no
        ' longer use them.
        Dim fontesAntigas() As Font = {Label1.Font, Label2.Font}
        Label1.Font = New Font(fonte.Families(0), 28, FontStyle.Regular)
        Label2.Font = New Font(fonte.Families(0), 20, FontStyle.Regular)
        For Each antiga As Font In fontesAntigas
            antiga.Dispose()
        Next
        If fonteAtual IsNot Nothing Then fonteAtual.Dispose()
        fonteAtual = fonte
    End Sub
End Class
