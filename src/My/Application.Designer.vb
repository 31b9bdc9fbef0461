Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.proBADO2_DB_Zusammenführung.frmStart
        End Sub
    End Class
End Namespace
