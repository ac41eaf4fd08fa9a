Option Strict On
Option Explicit On

Namespace My

    'The program's start: the compiler's Sub Main runs My.Application, which opens Form1.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            Me.SaveMySettingsOnExit = True
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LDCM_4371_Reprogram.Form1
        End Sub
    End Class
End Namespace
