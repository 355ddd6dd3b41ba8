Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.NIDCardPlusVB.Net.NIDCardMain
        End Sub
    End Class
End Namespace
