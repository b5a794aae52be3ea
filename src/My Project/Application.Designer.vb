Namespace My

    ' The VB application framework starts here (MyType WindowsForms); Form1's default instance is
    ' the main form, so Form2 and Form3 reach the same database through it.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.NDSGBA_Cheat_Maker.Form1
        End Sub
    End Class
End Namespace
