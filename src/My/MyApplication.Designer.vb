Option Strict On
Option Explicit On

Imports Microsoft.VisualBasic.ApplicationServices

Namespace My
    
    Partial Friend Class MyApplication
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Public Sub New()
            MyBase.New(Global.Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
            Me.IsSingleInstance = false
            Me.EnableVisualStyles = true
            Me.SaveMySettingsOnExit = true
            Me.ShutDownStyle = Global.Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
        End Sub
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.DModeller.FModeller
        End Sub
        
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()>  _
        Protected Overrides Sub OnCreateSplashScreen()
            Me.SplashScreen = New Global.DModeller.FAboutBox()
        End Sub

        ''' <summary>
        ''' Mono's Visual Basic runtime has no ClickOnce deployment, so this member stands in for the
        ''' one it lacks; as for a program that was not network deployed, asking for it throws.
        ''' </summary>
        Public Shadows ReadOnly Property Deployment() As Object
            Get
                Throw New InvalidOperationException("This application was not deployed through ClickOnce.")
            End Get
        End Property

        Private Sub MyApplication_Startup(ByVal sender As Object, ByVal e As StartupEventArgs) Handles Me.Startup

        End Sub
    End Class
End Namespace
