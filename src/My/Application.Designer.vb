Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.pen4v3_vb3.frmMain
        End Sub

    End Class

End Namespace
