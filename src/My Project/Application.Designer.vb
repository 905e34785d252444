Namespace My
    ' Starts the program on the main window. It is the My.Forms default instance of Form1, the one
    ' that pdci11v_mod reads and writes as Form1.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DalveLin.Form1
        End Sub
    End Class
End Namespace
