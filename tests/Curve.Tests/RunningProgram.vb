Imports System.IO
Imports System.Threading
Imports System.Windows.Forms
Imports Curve

''' <summary>
''' The program started as Sub Main starts it, over a new database file: the steps run on its UI
''' thread once the main window is shown, every dialog is answered with its accept button (Open of
''' a file dialog) or else its first button (OK, or Yes of a Yes/No box), and the main window is
''' closed after them.
''' </summary>
Public Class RunningProgram
    Implements IDisposable

    Public ReadOnly Connection As String
    ''' <summary>The type names of the dialogs answered, in their order.</summary>
    Public ReadOnly Answered As New List(Of String)
    ''' <summary>While set, a dialog is answered with its No button.</summary>
    Public Decline As Boolean
    Private ReadOnly _file As String = Path.Combine(Path.GetTempPath(), "curve-run-" & Guid.NewGuid().ToString("N") & ".db")

    Public Sub New()
        Connection = "Data Source=" & _file
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Curve", "DBConnectionString", Connection)
    End Sub

    ''' <summary>An adapter on this run's database file.</summary>
    Public Function Adapter(Of A As New)() As A
        Dim made As New A()
        CObj(made).Connection.ConnectionString = Connection
        Return made
    End Function

    ''' <summary>Writes a user (Ann Last unless named) into data and this run's database through the program's adapter.</summary>
    Public Function AddUser(ByVal data As CurveDBDataSet, Optional ByVal firstName As String = "Ann", Optional ByVal lastName As String = "Last") As CurveDBDataSet.UsersRow
        Dim user = data.GetUsersTable().NewUsersRow()
        user.FirstName = firstName
        user.LastName = lastName
        user.OtherInfo = firstName & " notes"
        user.Weight = 60
        data.GetUsersTable().AddUsersRow(user)
        Adapter(Of UsersTableAdapter)().Update(data.GetUsersTable())
        Return user
    End Function

    ''' <summary>The index-th user node the users tree shows (its hidden nodes left out).</summary>
    Public Shared Function UserNode(ByVal curve As frmCurve, ByVal index As Integer) As Infragistics.Win.UltraWinTree.UltraTreeNode
        Return curve.GetUsersTree().Nodes.Cast(Of Infragistics.Win.UltraWinTree.UltraTreeNode)().Where(Function(n) n.Visible).ElementAt(index)
    End Function

    ''' <summary>Runs the program once through the options tab: on a registry that holds no database
    ''' choice yet, the program stores it there and closes for a restart.</summary>
    Public Sub StoreDatabaseChoice()
        Run(Sub(curve) curve.GetMainTab().Tabs(c.cfTab1).Selected = True)
    End Sub

    ''' <summary>Runs the program until steps are done; returns the main window it ran.</summary>
    Public Function Run(ByVal steps As Action(Of frmCurve)) As frmCurve
        Dim mainForm As frmCurve = Nothing
        Dim failure As Exception = Nothing
        Dim shown As Boolean = False
        Dim idle As EventHandler =
            Sub(sender, e)
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' The progress form is closed by the program when its worker ends.
                    If open Is mainForm OrElse TypeOf open Is frmProgress Then Continue For
                    Dim first = If(TryCast(open.AcceptButton, Button), open.Controls.OfType(Of Button).FirstOrDefault())
                    If Decline Then first = open.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = DialogResult.No)
                    Answered.Add(open.GetType().Name)
                    If first IsNot Nothing Then first.PerformClick() Else open.Close()
                Next
                If Not shown Then Return
                shown = False
                Try
                    steps(mainForm)
                Catch ex As Exception
                    failure = ex
                End Try
                mainForm.Close()
            End Sub
        Dim ui As New Thread(
            Sub()
                Try
                    ' Mono hands the completions of every thread's workers to one control, made on
                    ' the first UI thread: each run's thread makes its own.
                    Dim invokeControl = GetType(WindowsFormsSynchronizationContext).GetField("invoke_control", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static)
                    If invokeControl IsNot Nothing Then
                        Dim control As New Control()
                        control.CreateControl()
                        invokeControl.SetValue(Nothing, control)
                    End If
                    mainForm = AppHost.GetForms().GetMainForm()
                    AddHandler mainForm.Shown, Sub() shown = True
                    AddHandler Application.Idle, idle
                    AppHost.Main(New String() {})
                Catch ex As Exception
                    failure = ex
                Finally
                    RemoveHandler Application.Idle, idle
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        If Not ui.Join(TimeSpan.FromMinutes(2)) Then Throw New TimeoutException("the program did not end after its main form closed")
        If failure IsNot Nothing Then Throw New Exception("a step failed", failure)
        Return mainForm
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Curve", True).DeleteValue("DBConnectionString", False)
        File.Delete(_file)
    End Sub

End Class
