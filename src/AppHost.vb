''' <summary>
''' The program's start, and its registry of its application object and its forms. Every caller
''' reaches the same instances: the forms are the default instances of My.Forms.
''' </summary>
Friend NotInheritable Class AppHost

    ''' <summary>
    ''' The program's start: hands the command line to the one WinFormsApplication.
    ''' </summary>
    <STAThread()>
    Friend Shared Sub Main(ByVal args As String())
        WinFormsApplication.RunApplication(args)
    End Sub

    Private Shared _application As WinFormsApplication
    Private Shared ReadOnly _forms As New FormRegistry

    ''' <summary>
    ''' The one WinFormsApplication, made on first use.
    ''' </summary>
    Friend Shared Function GetApplication() As WinFormsApplication
        If _application Is Nothing Then
            _application = New WinFormsApplication
        End If
        Return _application
    End Function

    Friend Shared Function GetForms() As FormRegistry
        Return _forms
    End Function

    Friend Shared ReadOnly Property Forms() As FormRegistry
        Get
            Return _forms
        End Get
    End Property

    Friend Shared ReadOnly Property Computer() As Global.Microsoft.VisualBasic.Devices.Computer
        Get
            Return My.Computer
        End Get
    End Property

    ''' <summary>
    ''' The forms the application and the code reach through AppHost.
    ''' </summary>
    Friend NotInheritable Class FormRegistry

        Friend Function GetMainForm() As frmCurve
            Return My.Forms.frmCurve
        End Function

        ''' <summary>
        ''' The program has no splash form.
        ''' </summary>
        Friend Function GetSplashScreen() As Form
            Return Nothing
        End Function

        Friend ReadOnly Property MainInstance() As frmCurve
            Get
                Return My.Forms.frmCurve
            End Get
        End Property

        Friend ReadOnly Property ProgressForm() As frmProgress
            Get
                Return My.Forms.frmProgress
            End Get
        End Property

        ''' <summary>
        ''' The "save program as" dialog.
        ''' </summary>
        Friend ReadOnly Property frmSaveAs() As frmSaveAs
            Get
                Return My.Forms.frmSaveAs
            End Get
        End Property
    End Class
End Class

Partial Friend Class WinFormsApplication

    ''' <summary>
    ''' The main form that this application runs: the frmCurve instance that AppHost.Forms gives.
    ''' </summary>
    Friend Function GetMainForm() As frmCurve
        Return CType(Me.MainForm, frmCurve)
    End Function
End Class
