' Each test starts the form against databases of its own in the work folder; the form is closed
' and the work folder cleaned after it.
Public MustInherit Class form_test
    Implements IDisposable

    Protected f As Global.checksum_lookup.checksum_lookup
    Protected boxes As List(Of String)
    Protected root As String = temp_folder()

    Public Sub New()
        settings.Reset()
    End Sub

    Friend ReadOnly Property settings() As Global.checksum_lookup.My.MySettings
        Get
            Return Global.checksum_lookup.My.MySettings.Default
        End Get
    End Property

    Protected Sub start(ByVal lb_rows As Object()(), Optional ByVal gd_rows As Object()() = Nothing, Optional ByVal answer As DialogResult = DialogResult.OK, Optional ByVal flags() As String = Nothing)
        make_databases(lb_rows, gd_rows)
        f = start_form(boxes, answer, If(flags, New String() {}))
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If f IsNot Nothing Then f.Dispose()
        clean_work_folder()
        Shell("rm -rf """ & root & """", AppWinStyle.Hide, True)
    End Sub

End Class
