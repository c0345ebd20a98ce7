Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Windows.Forms
Imports Curve
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The program started as Sub Main starts it, over a new database file that holds one user.</summary>
Public Class StartTests

    <Fact>
    Public Sub SubMainShowsTheLoadedMainFormFilledFromTheDatabase()
        Dim file As String = Path.Combine(Path.GetTempPath(), "curve-start-" & Guid.NewGuid().ToString("N") & ".db")
        Dim connection As String = "Data Source=" & file
        Dim data As New CurveDBDataSet()
        Dim user = data.GetUsersTable().NewUsersRow()
        user.FirstName = "Ann"
        user.LastName = "Last"
        data.GetUsersTable().AddUsersRow(user)
        Dim users As New UsersTableAdapter()
        users.Connection.ConnectionString = connection
        users.Update(data.GetUsersTable())
        Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\Software\Curve", "DBConnectionString", connection)

        Dim mainForm As Form = Nothing
        Dim startedForm As Form = Nothing
        Dim storedConnection As String = Nothing
        Dim loadedUsers As Integer = -1
        Dim userNodes As Integer = -1
        Dim failure As Exception = Nothing
        Dim shown As Boolean = False
        Dim closing As Boolean = False
        ' Dismisses every dialog the load raises (no device here), closes the main window once it
        ' has been shown, and answers Yes when closing asks.
        Dim idle As EventHandler =
            Sub(sender, e)
                For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
                    ' The first button of a Yes/No box is Yes.
                    Dim yes = open.Controls.OfType(Of Button).FirstOrDefault()
                    If closing AndAlso open IsNot mainForm AndAlso yes IsNot Nothing Then
                        yes.PerformClick()
                    ElseIf open IsNot mainForm Then
                        open.Close()
                    End If
                Next
                If Not shown Then Return
                closing = True
                shown = False
                startedForm = AppHost.GetApplication().GetMainForm()
                Dim curve As frmCurve = CType(mainForm, frmCurve)
                storedConnection = curve.UsersTableAdapter.Connection.ConnectionString
                loadedUsers = curve.GetDataSet().GetUsersTable().Rows.Count
                userNodes = curve.GetUsersTree().Nodes.Count
                mainForm.Close()
            End Sub
        Dim ui As New Thread(
            Sub()
                Try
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
        Dim ended As Boolean = ui.Join(TimeSpan.FromMinutes(2))
        Microsoft.Win32.Registry.CurrentUser.OpenSubKey("Software\Curve", True).DeleteValue("DBConnectionString")
        IO.File.Delete(file)
        Assert.True(ended, "the program did not end after its main form closed")
        Assert.Null(failure)

        Assert.IsType(Of frmCurve)(mainForm)
        Assert.Same(mainForm, startedForm)
        Assert.Equal(connection, storedConnection)
        Assert.Equal(1, loadedUsers)
        Assert.Equal(1, userNodes)
    End Sub

End Class
