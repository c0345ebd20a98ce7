Option Strict Off
Option Explicit On

Partial Public Class CurveDBDataSet
    Inherits Global.System.Data.DataSet
    
    Partial Public Class UsersRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateofBirth() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetPhoneColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736421035), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetPhoneColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Sex() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetAddressColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736421104), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetAddressColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DateCreated() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetCityColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420909), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetCityColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property LastLoggedIn() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetCountryColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420962), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetCountryColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Street() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetPostCodeColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420776), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetPostCodeColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ZipCode() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetOccupationColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420840), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetOccupationColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property City() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetGenderColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420697), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetGenderColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property State() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetHeightColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420711), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetHeightColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Country() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetGoalColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420518), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetGoalColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PhoneNum() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetNotesColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420583), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetNotesColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FaxNum() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetDietColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736420441), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetDietColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property MobileNum() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetInjuriesColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736418201), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetInjuriesColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property EmailAddr() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetPreferencesColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736418268), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetPreferencesColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property OtherInfo() As String
            Get
                Try 
                    Return CType(Me(Me._usersTable.GetCommentsColumn()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736418079), e)
                End Try
            End Get
            Set
                Me(Me._usersTable.GetCommentsColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsIdentificationNumberNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetUsernameColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetIdentificationNumberNull()
            Me(Me._usersTable.GetUsernameColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastNameNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetEmailColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastNameNull()
            Me(Me._usersTable.GetEmailColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFirstNameNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetPasswordHashColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFirstNameNull()
            Me(Me._usersTable.GetPasswordHashColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsUserIdNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetFirstNameColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetUserIdNull()
            Me(Me._usersTable.GetFirstNameColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetLastNameColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPasswordNull()
            Me(Me._usersTable.GetLastNameColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetAgeColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightNull()
            Me(Me._usersTable.GetAgeColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsHeightNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetWeightColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetHeightNull()
            Me(Me._usersTable.GetWeightColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateofBirthNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetPhoneColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateofBirthNull()
            Me(Me._usersTable.GetPhoneColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSexNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetAddressColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSexNull()
            Me(Me._usersTable.GetAddressColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDateCreatedNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetCityColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDateCreatedNull()
            Me(Me._usersTable.GetCityColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsLastLoggedInNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetCountryColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetLastLoggedInNull()
            Me(Me._usersTable.GetCountryColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStreetNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetPostCodeColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStreetNull()
            Me(Me._usersTable.GetPostCodeColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsZipCodeNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetOccupationColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetZipCodeNull()
            Me(Me._usersTable.GetOccupationColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCityNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetGenderColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCityNull()
            Me(Me._usersTable.GetGenderColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsStateNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetHeightColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetStateNull()
            Me(Me._usersTable.GetHeightColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCountryNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetGoalColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCountryNull()
            Me(Me._usersTable.GetGoalColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPhoneNumNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetNotesColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPhoneNumNull()
            Me(Me._usersTable.GetNotesColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFaxNumNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetDietColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFaxNumNull()
            Me(Me._usersTable.GetDietColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsMobileNumNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetInjuriesColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetMobileNumNull()
            Me(Me._usersTable.GetInjuriesColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsEmailAddrNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetPreferencesColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetEmailAddrNull()
            Me(Me._usersTable.GetPreferencesColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsOtherInfoNull() As Boolean
            Return Me.IsNull(Me._usersTable.GetCommentsColumn())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetOtherInfoNull()
            Me(Me._usersTable.GetCommentsColumn()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetResultsRows() As ResultsRow()
            If (Me.Table.ChildRelations(StringTable.Lookup(-1736414298)) Is Nothing) Then
                Return New ResultsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(StringTable.Lookup(-1736414298))),ResultsRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRefUsersProgramsRows() As RefUsersProgramsRow()
            If (Me.Table.ChildRelations(StringTable.Lookup(-1736412171)) Is Nothing) Then
                Return New RefUsersProgramsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(StringTable.Lookup(-1736412171))),RefUsersProgramsRow())
            End If
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0")>  _
    Public Class WorkoutsRow
        Inherits Global.System.Data.DataRow
        
        Private _workoutsTable As WorkoutsDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me._workoutsTable = CType(Me.Table,WorkoutsDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkoutsID() As Integer
            Get
                Return CType(Me(Me._workoutsTable.GetWorkoutIdColumn()),Integer)
            End Get
            Set
                Me(Me._workoutsTable.GetWorkoutIdColumn()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkoutName() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnOne()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736418014), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnOne()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ProgramType() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnTwo()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417814), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnTwo()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property CreationDate() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnThree()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417870), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnThree()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ModifyDate() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnFour()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417671), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnFour()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property Description() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnFive()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417790), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnFive()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ForceUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnSix()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417590), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnSix()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property DistanceUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnSeven()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417645), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnSeven()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property SpeedUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnEight()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417447), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnEight()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WorkUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnNine()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417310), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnNine()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PowerUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnTen()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736417364), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnTen()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property PaceUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnEleven()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736419211), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnEleven()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property FobKey() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnTwelve()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736419265), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnTwelve()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property WeightUnits() As String
            Get
                Try 
                    Return CType(Me(Me._workoutsTable.GetTextColumnThirteen()),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException(StringTable.Lookup(-1736419076), e)
                End Try
            End Get
            Set
                Me(Me._workoutsTable.GetTextColumnThirteen()) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkoutNameNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnOne())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkoutNameNull()
            Me(Me._workoutsTable.GetTextColumnOne()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsProgramTypeNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnTwo())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetProgramTypeNull()
            Me(Me._workoutsTable.GetTextColumnTwo()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsCreationDateNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnThree())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetCreationDateNull()
            Me(Me._workoutsTable.GetTextColumnThree()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsModifyDateNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnFour())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetModifyDateNull()
            Me(Me._workoutsTable.GetTextColumnFour()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDescriptionNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnFive())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDescriptionNull()
            Me(Me._workoutsTable.GetTextColumnFive()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsForceUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnSix())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetForceUnitsNull()
            Me(Me._workoutsTable.GetTextColumnSix()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsDistanceUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnSeven())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetDistanceUnitsNull()
            Me(Me._workoutsTable.GetTextColumnSeven()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsSpeedUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnEight())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetSpeedUnitsNull()
            Me(Me._workoutsTable.GetTextColumnEight()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWorkUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnNine())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWorkUnitsNull()
            Me(Me._workoutsTable.GetTextColumnNine()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPowerUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnTen())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPowerUnitsNull()
            Me(Me._workoutsTable.GetTextColumnTen()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsPaceUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnEleven())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetPaceUnitsNull()
            Me(Me._workoutsTable.GetTextColumnEleven()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsFobKeyNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnTwelve())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetFobKeyNull()
            Me(Me._workoutsTable.GetTextColumnTwelve()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function IsWeightUnitsNull() As Boolean
            Return Me.IsNull(Me._workoutsTable.GetTextColumnThirteen())
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub SetWeightUnitsNull()
            Me(Me._workoutsTable.GetTextColumnThirteen()) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetStagesRows() As StagesRow()
            If (Me.Table.ChildRelations(StringTable.Lookup(-1736419806)) Is Nothing) Then
                Return New StagesRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(StringTable.Lookup(-1736419806))),StagesRow())
            End If
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Function GetRefUsersProgramsRows() As RefUsersProgramsRow()
            If (Me.Table.ChildRelations(StringTable.Lookup(-1736412215)) Is Nothing) Then
                Return New RefUsersProgramsRow(-1) {}
            Else
                Return CType(MyBase.GetChildRows(Me.Table.ChildRelations(StringTable.Lookup(-1736412215))),RefUsersProgramsRow())
            End If
        End Function
    End Class
    
    Public Delegate Sub DataResultsRowChangeHandler(ByVal sender As Object, ByVal e As DataResultsRowChangeEvent)
    
    Public Delegate Sub RefUsersProgramsRowChangeHandler(ByVal sender As Object, ByVal e As RefUsersProgramsRowChangeEvent)
    
    Public Delegate Sub ReportsRowChangeEventHandler(ByVal sender As Object, ByVal e As ReportsRowChangeEvent)
    
    Public Delegate Sub RefUsersProgramsRowChangeEventHandler(ByVal sender As Object, ByVal e As RefUsersProgramsRowChangeEvent2)
    
    Public Delegate Sub RowChangeEventHandler(ByVal sender As Object, ByVal e As ItemRowChangeEvent)
    
    Public Delegate Sub RowDeletingEventHandler(ByVal sender As Object, ByVal e As UsersRowChangeEvent)
    
    Public Delegate Sub RowChangingEventHandler(ByVal sender As Object, ByVal e As ItemRowChangingEvent)
    
End Class
