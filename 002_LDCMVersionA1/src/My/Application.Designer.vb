Option Strict On
Option Explicit On

Namespace My

    'The program's start: the compiler's Sub Main runs My.Application, which opens MainForm.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LDCM_Version_A._1.MainForm
        End Sub
    End Class
End Namespace
