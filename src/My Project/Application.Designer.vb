Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.checksum_lookup.checksum_lookup
        End Sub

    End Class

End Namespace
