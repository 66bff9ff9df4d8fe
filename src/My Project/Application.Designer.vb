Namespace My
    Partial Friend Class MyApplication
        'Главная форма программы
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Плотномер804.MainForm
        End Sub
    End Class
End Namespace
