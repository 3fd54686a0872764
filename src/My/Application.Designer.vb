Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DBSync_SQL2008_ServerToExpress.frmMain
        End Sub

    End Class

End Namespace
