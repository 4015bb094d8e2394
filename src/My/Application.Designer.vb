Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.conversor_bitmap_9bitsBRG.Form1
        End Sub
    End Class
End Namespace
