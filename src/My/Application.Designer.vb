Option Strict On
Option Explicit On


Namespace My

    'Der Startcode der Anwendung: formMain (die Standardinstanz, mit der mdlFunktionen arbeitet)
    'wird das Hauptformular, und My.Settings wird beim Beenden gespeichert.
    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Leistungsindex_Manipulator.formMain
        End Sub
    End Class
End Namespace
