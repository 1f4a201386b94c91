Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = New Global.aucspy.frmaucspy()
        End Sub

    End Class

End Namespace
