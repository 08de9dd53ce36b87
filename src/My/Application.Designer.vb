Namespace My

    Partial Friend Class MyApplication

        Public Sub New()
            Me.ShutdownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.ListaFontesInstaladas.My.Forms.Form2
            Global.ListaFontesInstaladas.My.Forms.Form3.Show()
        End Sub
    End Class
End Namespace
