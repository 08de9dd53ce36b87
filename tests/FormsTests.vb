' Runs the program's own start and screens; the stand-in font (stubs/font.sh) is in the output folder.
Public Class FormsTests

    <Fact>
    Public Sub StartOpensForm2AndForm3()
        Dim opened As New List(Of String)
        Dim closeAll As EventHandler =
            Sub()
                If opened.Count > 0 Then Return
                For Each form As Form In Application.OpenForms
                    If form.Visible Then opened.Add(form.Name)
                Next
                For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                    form.Close()
                Next
            End Sub
        AddHandler Application.Idle, closeAll
        Try
            Global.ListaFontesInstaladas.My.MyApplication.Main(New String() {})
        Finally
            RemoveHandler Application.Idle, closeAll
        End Try
        opened.Sort()
        Assert.Equal(New String() {"Form2", "Form3"}, opened)
    End Sub

    <Fact>
    Public Sub Form2PaintsItsLabelsInTheFontFromTheFile()
        Dim family As String
        Using fonte As New System.Drawing.Text.PrivateFontCollection
            fonte.AddFontFile("c:\dados\PUSSYFOO.ttf")
            family = fonte.Families(0).Name
        End Using
        Dim form2 = Global.ListaFontesInstaladas.My.Forms.Form2
        form2.Show()
        form2.Refresh()
        ' A repaint sets new fonts and disposes the ones it replaces.
        Dim replaced = {form2.Label1.Font, form2.Label2.Font}
        form2.Refresh()
        form2.Close()
        For Each font In replaced
            Assert.Throws(Of ArgumentException)(Function() font.ToHfont())
        Next
        Assert.Equal(family, form2.Label1.Font.Name)
        Assert.Equal(28.0F, form2.Label1.Font.SizeInPoints)
        Assert.Equal(family, form2.Label2.Font.Name)
        Assert.Equal(20.0F, form2.Label2.Font.SizeInPoints)
    End Sub

    <Fact>
    Public Sub Form3PaintsThreeColouredLinesInPlace()
        ' This renderer leaves lines out of a paint at random, so the form paints ten times: each line
        ' shows in one paint at least, and a pixel of its colour stands only in the band below its point.
        Dim form3 = Global.ListaFontesInstaladas.My.Forms.Form3
        Dim right = form3.ClientSize.Width
        Dim bands = {Rectangle.FromLTRB(150, 20, right, 120), Rectangle.FromLTRB(70, 120, right, 220), Rectangle.FromLTRB(5, 220, right, 320)}
        Dim isColour As Func(Of Color, Boolean)() = {
            Function(c) c.B > 150 AndAlso c.R < 100 AndAlso c.G < 100,
            Function(c) c.R > 150 AndAlso c.G < 100 AndAlso c.B < 100,
            Function(c) c.G > 90 AndAlso c.R < 60 AndAlso c.B < 60}
        Dim shown(2) As Boolean
        For paint = 1 To 10
            Using bitmap As New Bitmap(right, form3.ClientSize.Height)
                form3.DrawToBitmap(bitmap, New Rectangle(Point.Empty, bitmap.Size))
                For y = 0 To bitmap.Height - 1
                    For x = 0 To right - 1
                        Dim pixel = bitmap.GetPixel(x, y)
                        For line = 0 To 2
                            If isColour(line)(pixel) Then
                                Assert.True(bands(line).Contains(x, y), $"line {line + 1} at {x},{y}")
                                shown(line) = True
                            End If
                        Next
                    Next
                Next
            End Using
        Next
        form3.Close()
        Assert.Equal({True, True, True}, shown)
    End Sub
End Class
