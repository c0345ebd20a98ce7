' Sets up a single-instance Windows Forms application that saves settings on exit and ends when
' its main form closes. RunApplication sets text rendering before starting whatever
' AppHost.GetApplication returns; the base Run then calls the overrides that take the splash
' screen and main form from AppHost.GetForms.
Imports Microsoft.VisualBasic.ApplicationServices

<System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Never)>
<System.CodeDom.Compiler.GeneratedCode("MyTemplate", "8.0.0.0")>
Friend NotInheritable Class WinFormsApplication
    Inherits WindowsFormsApplicationBase

    <DebuggerStepThrough()>
    Public Sub New()
        MyBase.New(AuthenticationMode.Windows)
        Me.IsSingleInstance = True
        Me.EnableVisualStyles = True
        Me.SaveMySettingsOnExit = True
        Me.ShutdownStyle = ShutdownMode.AfterMainFormCloses
    End Sub

    <System.ComponentModel.EditorBrowsable(System.ComponentModel.EditorBrowsableState.Advanced)>
    <STAThread()>
    <DebuggerHidden()>
    Friend Shared Sub RunApplication(ByVal args As String())
        Try
            ' This must run before any window is created, or SetCompatibleTextRenderingDefault
            ' throws.
            Application.SetCompatibleTextRenderingDefault(WindowsFormsApplicationBase.UseCompatibleTextRendering)
        Finally
        End Try
        AppHost.GetApplication().Run(args)
    End Sub

    <DebuggerStepThrough()>
    Protected Overrides Sub OnCreateMainForm()
        Me.MainForm = AppHost.GetForms().GetMainForm()
    End Sub

    <DebuggerStepThrough()>
    Protected Overrides Sub OnCreateSplashScreen()
        Me.SplashScreen = AppHost.GetForms().GetSplashScreen()
    End Sub
End Class
