Imports System.Drawing.Text

Public Class Form2

    ''' <summary>
    ''' Runs on each repaint, reloading the font file and resetting both label fonts.
    ''' </summary>
    Private Sub Form2_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        Dim fonte As New System.Drawing.Text.PrivateFontCollection
        fonte.AddFontFile("c:\dados\PUSSYFOO.ttf")
        ' Sizes 28 and 20 are in points, the default unit of this Font constructor.
        Label1.Font = New Font(fonte.Families(0), 28, FontStyle.Regular)
        Label2.Font = New Font(fonte.Families(0), 20, FontStyle.Regular)
    End Sub
End Class
