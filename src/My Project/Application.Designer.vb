Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Check_point_main.FrmBonus_point
        End Sub

    End Class

End Namespace
