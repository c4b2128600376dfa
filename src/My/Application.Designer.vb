Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Digital_History_2006_Class_5_Library.Form1
        End Sub
    End Class
End Namespace
