Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Pump_Condition_Monitor.frmMaster
        End Sub

    End Class

End Namespace
