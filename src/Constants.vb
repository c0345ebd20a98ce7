''' <summary>
''' The keys, names and formats frmCurve.TabsAndLogin compares with. A key that other parts reach through the
''' string table is StringTable.Lookup of the same id, so the controls that carry it match both:
''' main tabs and their explorer groups (the order of HandleGroupChanged in frmCurve.Navigation), the
''' progress panel (frmCurve.RunSetup and frmCurve.RunProgress), the manual workout tab (frmCurve.NodeDetails's SelectFirstTab) and the
''' Users name columns. Keys only this part uses carry their own name as text; the controls that
''' InitializeComponent makes give the same key.
''' </summary>
Public Module c
    Public ReadOnly utilTab As String = StringTable.Lookup(-1736382173)
    Public ReadOnly errorMessageField1 As String = StringTable.Lookup(-1736378785)

    Public ReadOnly RPTab As String = StringTable.Lookup(-1736378517)
    Public ReadOnly DataTabDataAnalysis As String = StringTable.Lookup(-1736387289)
    Public ReadOnly DataTabDataHistory As String = StringTable.Lookup(-1736388462)
    Public ReadOnly DataTabDataReport As String = StringTable.Lookup(-1736412246)
    Public ReadOnly cfTab1 As String = StringTable.Lookup(-1736378810)

    Public ReadOnly grpProgramsGroupKey As String = StringTable.Lookup(-1736378395)
    Public Const grpDataGroupKey As String = "grpDataGroupKey"
    Public Const grpTabConfigGroup1 As String = "grpTabConfigGroup1"
    Public Const grpTabConfigGroup2 As String = "grpTabConfigGroup2"
    Public Const grpTabDataGroup1 As String = "grpTabDataGroup1"
    Public Const grpTabProgramsGroup1 As String = "grpTabProgramsGroup1"

    Public ReadOnly PbHisStatusBarCheckEditor1 As String = StringTable.Lookup(-1736391751)
    Public Const PbHisStatusBarCheckEditor2 As String = "PbHisStatusBarCheckEditor2"

    ''' <summary>Stage instruction texts that colour the instruction label.</summary>
    Public Const cmbBackgroAqua As String = "Aqua"
    Public Const cmbBackgroGreen As String = "Green"
    Public Const cmbBackgroYellow As String = "Yellow"
    Public Const cmbBackgroDarkOrange As String = "DarkOrange"
    Public Const cmbBackgroRed As String = "Red"
    Public Const cmbBackgroGray As String = "Gray"
    Public Const cmbBackgroTransp As String = "Transparent"

    ''' <summary>
    ''' Status panel 0 holds this prefix, then "LastName FirstName". GetUserName takes the text
    ''' after the marker, and LoginUser splits the name at its first space, so the separator is one.
    ''' </summary>
    Public Const userNameCommaName As String = ":"
    Public Const UserStatusPrefix As String = "User" & userNameCommaName & " "
    Public Const UserNameSeparator As String = " "
    Public Const NotFoundPrefix As String = "Not found: "
    Public Const defaultValueNothing As String = ""

    ''' <summary>The Users view sort: last-name column, then first-name column (FindRows order).</summary>
    Public ReadOnly UsersNameSort As String = StringTable.Lookup(-1736419638) & ", " & StringTable.Lookup(-1736419641)

    ''' <summary>The date format the other parts write (ModifyDate in frmCurve.ProgramSave).</summary>
    Public Const DateTimeFormat As String = "dd/MMM/yy HH:mm:ss"
End Module

''' <summary>Type-name prefixes of controls that may not start a drag, and a log location tag.</summary>
Public Module VariousMsg
    Public Const MinimizeFromSystemMenu As String = "MinimizeFromSystemMenu"
    Public Const UltraTree As String = "UltraTree"
    Public Const UltraGridExLib As String = "UltraGrid"
    Public Const LbContacts As String = "ListBox"
    Public Const UltraExplorerBarLib As String = "UltraExplorerBar"
End Module
