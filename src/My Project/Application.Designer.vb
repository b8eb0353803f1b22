'------------------------------------------------------------------------------
' El arranque del programa: My.Application abre frmLogin como forma principal;
' el login es quien muestra MdiPrincipal.
'------------------------------------------------------------------------------
Option Strict On
Option Explicit On

Namespace My

    Partial Friend Class MyApplication

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = False
            Me.EnableVisualStyles = True
            Me.SaveMySettingsOnExit = True
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterAllFormsClose
        End Sub

        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>
        Protected Overrides Sub OnCreateMainForm()
            ' Las pantallas escriben y leen fechas como dd/MM/yyyy (configuracion regional de Mexico)
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("es-MX")
            Global.misaNix.Erp_DobleClicCeldas.Glb_InstalaDobleClicCeldas()
            Me.MainForm = Global.misaNix.frmLogin
        End Sub
    End Class
End Namespace
