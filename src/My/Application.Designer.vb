Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            ' CmdLogin closes KS_Login after showing KS_HLP1 or KS_Over; the program goes on.
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.AKsxt.KS_Login
            ' Mono ties a form to its thread only when the handle that Show makes is done, after Load,
            ' so a UDP reply that came during Load ran on the listening thread. Made here first, the
            ' handle has its thread, and Invoke hands every reply to it.
            Dim handle As IntPtr = Me.MainForm.Handle
        End Sub
    End Class
End Namespace
