' Strongly typed DataRow classes for eight tables (succession, target, user, veteran type, wage,
' wage type, week day and week), each giving named, typed access to the cells of one row. Every
' row looks up its owning table once, at construction, as that table's typed class, and then
' reaches each cell through the DataColumn objects that table exposes, so column definitions live
' with the tables and not here. Getters convert the stored object to a Visual Basic type and
' setters write through DataRow's indexer, so the DataTable still applies column typing,
' constraints and change events. A cell holding DBNull makes its getter throw, so callers test the
' matching Is...ColumnNull function before reading and use Set...ColumnNull to clear a cell.
Option Strict On

Namespace Schema

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these accessors instead of into them; a
    ''' breakpoint is still needed to stop inside one.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class SuccessionRow
        Inherits DataRow

        ''' <summary>
        ''' The owning table, already cast to SuccessionTable, so each accessor can name a column
        ''' object directly instead of looking up a column by string.
        ''' </summary>
        Private m_SuccessionTable As SuccessionTable

        ''' <summary>
        ''' Friend, and DataRowBuilder can only be created inside System.Data, so new rows come from
        ''' the table (NewRow and loading); outside code never calls this constructor directly.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)

            ' Runs after the base constructor has tied the row to its table, so Me.Table is
            ' already set. The cast throws InvalidCastException if that table is not a
            ' SuccessionTable, which makes this class usable only with that table type.
            Me.m_SuccessionTable = CType(Me.Table, SuccessionTable)
        End Sub

#Region "Properties"

        ''' <summary>
        ''' Reads go through the default row version: the proposed value while an edit is open, the
        ''' current value otherwise.
        ''' </summary>
        Public Property SuccessionID() As Integer
            Get
                ' CInt on a DBNull cell throws InvalidCastException rather than returning 0, so a
                ' row whose SuccessionID is still null must be checked with
                ' IsSuccessionIDColumnNull first.
                Return CInt(Me(Me.m_SuccessionTable.SuccessionIDColumn))
            End Get
            Set(ByVal Value As Integer)
                ' Writing through the indexer raises the table's ColumnChanging and ColumnChanged
                ' events and applies the column's type and constraints, so a setter can throw, for
                ' example on a read-only or unique column.
                Me(Me.m_SuccessionTable.SuccessionIDColumn) = Value
            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                ' CDate throws on DBNull just as the integer getters do; there is no default date.
                Return CDate(Me(Me.m_SuccessionTable.DateStampColumn))
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_SuccessionTable.DateStampColumn) = Value
            End Set
        End Property

        Public Property DepartmentID() As Integer
            Get
                Return CInt(Me(Me.m_SuccessionTable.DepartmentIDColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_SuccessionTable.DepartmentIDColumn) = Value
            End Set
        End Property

        Public Property EligibilityDate() As Date
            Get
                Return CDate(Me(Me.m_SuccessionTable.EligibilityDateColumn))
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_SuccessionTable.EligibilityDateColumn) = Value
            End Set
        End Property

        Public Property EmployeeID() As Integer
            Get
                Return CInt(Me(Me.m_SuccessionTable.EmployeeIDColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_SuccessionTable.EmployeeIDColumn) = Value
            End Set
        End Property

        Public Property LocationID() As Integer
            Get
                Return CInt(Me(Me.m_SuccessionTable.LocationIDColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_SuccessionTable.LocationIDColumn) = Value
            End Set
        End Property

        Public Property PositionID() As Integer
            Get
                Return CInt(Me(Me.m_SuccessionTable.PositionIDColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_SuccessionTable.PositionIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Probability and Risk are plain integers here; no range is checked in this class, so any
        ''' bound comes from the table or the caller.
        ''' </summary>
        Public Property Probability() As Integer
            Get
                Return CInt(Me(Me.m_SuccessionTable.ProbabilityColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_SuccessionTable.ProbabilityColumn) = Value
            End Set
        End Property

        Public Property Risk() As Integer
            Get
                Return CInt(Me(Me.m_SuccessionTable.RiskColumn))
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_SuccessionTable.RiskColumn) = Value
            End Set
        End Property

#End Region 'Properties

#Region "Methods"

        ''' <summary>
        ''' Each Is...ColumnNull function wraps DataRow.IsNull for one column and is the only
        ''' non-throwing way to find out whether the matching getter will work. Example: for a row
        ''' added without a Risk value, IsRiskColumnNull returns True and reading Risk throws.
        ''' </summary>
        Public Function IsSuccessionIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.SuccessionIDColumn)
        End Function

        Public Function IsDateStampColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.DateStampColumn)
        End Function

        Public Function IsDepartmentIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.DepartmentIDColumn)
        End Function

        Public Function IsEligibilityDateColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.EligibilityDateColumn)
        End Function

        Public Function IsEmployeeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.EmployeeIDColumn)
        End Function

        Public Function IsLocationIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.LocationIDColumn)
        End Function

        Public Function IsPositionIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.PositionIDColumn)
        End Function

        Public Function IsProbabilityColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.ProbabilityColumn)
        End Function

        Public Function IsRiskColumnNull() As Boolean
            Return Me.IsNull(Me.m_SuccessionTable.RiskColumn)
        End Function

        ''' <summary>
        ''' Each Set...ColumnNull routine stores DBNull through the same indexer the setters use, so
        ''' the same events fire. It fails if the column does not allow DBNull. Afterwards the
        ''' matching Is...ColumnNull returns True until a setter writes a value again.
        ''' </summary>
        Public Sub SetSuccessionIDColumnNull()
            Me(Me.m_SuccessionTable.SuccessionIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetDateStampColumnNull()
            Me(Me.m_SuccessionTable.DateStampColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetDepartmentIDColumnNull()
            Me(Me.m_SuccessionTable.DepartmentIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetEligibilityDateColumnNull()
            Me(Me.m_SuccessionTable.EligibilityDateColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetEmployeeIDColumnNull()
            Me(Me.m_SuccessionTable.EmployeeIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetLocationIDColumnNull()
            Me(Me.m_SuccessionTable.LocationIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetPositionIDColumnNull()
            Me(Me.m_SuccessionTable.PositionIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetProbabilityColumnNull()
            Me(Me.m_SuccessionTable.ProbabilityColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetRiskColumnNull()
            Me(Me.m_SuccessionTable.RiskColumn) = System.Convert.DBNull
        End Sub

#End Region 'Methods

    End Class


    ''' <summary>
    ''' Typed row for TargetTable. It uses the same pattern as SuccessionRow, but with CType
    ''' conversions and fully qualified System.Data names.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class TargetRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' The owning table as Schema.TargetTable, set once by the constructor and used by every
        ''' accessor below.
        ''' </summary>
        Private m_TargetTable As Schema.TargetTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws if the builder's table is not a TargetTable.
            Me.m_TargetTable = CType(Me.Table, Schema.TargetTable)
        End Sub

        Public Property TargetID() As Integer
            Get
                ' CType to Integer throws InvalidCastException when the cell is DBNull; test
                ' IsTargetIDColumnNull before reading.
                Return CType(Me(Me.m_TargetTable.TargetIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_TargetTable.TargetIDColumn) = Value
            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                Return CType(Me(Me.m_TargetTable.DateStampColumn), Date)
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_TargetTable.DateStampColumn) = Value
            End Set
        End Property

        Public Property EmployeeID() As Integer
            Get
                Return CType(Me(Me.m_TargetTable.EmployeeIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_TargetTable.EmployeeIDColumn) = Value
            End Set
        End Property

        Public Property IsEligible() As Boolean
            Get
                ' A DBNull cell does not read as False here; CType to Boolean throws, so check
                ' IsIsEligibleColumnNull first. The doubled "IsIs" comes from the Is...ColumnNull
                ' pattern applied to a column named IsEligible.
                Return CType(Me(Me.m_TargetTable.IsEligibleColumn), Boolean)
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_TargetTable.IsEligibleColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                ' Unlike an unset String variable, a DBNull cell does not come back as Nothing;
                ' the conversion throws, so a missing name must be found with IsNameColumnNull.
                Return CType(Me(Me.m_TargetTable.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_TargetTable.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' A property named Value clashes with the implicit name of a setter parameter, which is
        ''' why the setter declares its parameter explicitly.
        ''' </summary>
        Public Property Value() As Integer
            Get
                Return CType(Me(Me.m_TargetTable.ValueColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                ' Inside this Set block, Value means the parameter, not the property, so this line
                ' stores the incoming integer and does not call the property again.
                Me(Me.m_TargetTable.ValueColumn) = Value
            End Set
        End Property

        Public Property Year() As Integer
            Get
                Return CType(Me(Me.m_TargetTable.YearColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_TargetTable.YearColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The target row's null tests follow the same rule as SuccessionRow's: True means the
        ''' matching getter would throw.
        ''' </summary>
        Public Function IsTargetIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.TargetIDColumn)
        End Function

        Public Function IsDateStampColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.DateStampColumn)
        End Function

        Public Function IsEmployeeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.EmployeeIDColumn)
        End Function

        Public Function IsIsEligibleColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.IsEligibleColumn)
        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.NameColumn)
        End Function

        Public Function IsValueColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.ValueColumn)
        End Function

        Public Function IsYearColumnNull() As Boolean
            Return Me.IsNull(Me.m_TargetTable.YearColumn)
        End Function

        ''' <summary>
        ''' The target row's clear routines store DBNull through the indexer, firing column change
        ''' events like any setter.
        ''' </summary>
        Public Sub SetTargetIDColumnNull()
            Me(Me.m_TargetTable.TargetIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetDateStampColumnNull()
            Me(Me.m_TargetTable.DateStampColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetEmployeeIDColumnNull()
            Me(Me.m_TargetTable.EmployeeIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetIsEligibleColumnNull()
            Me(Me.m_TargetTable.IsEligibleColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_TargetTable.NameColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetValueColumnNull()
            Me(Me.m_TargetTable.ValueColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetYearColumnNull()
            Me(Me.m_TargetTable.YearColumn) = System.Convert.DBNull
        End Sub
    End Class


    ''' <summary>
    ''' Typed row for UserTable, with the same constructor, accessor and null-helper pattern as the
    ''' classes above.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class UserRow
        Inherits System.Data.DataRow

        Private m_UserTable As Schema.UserTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The table reference is cached once, so the accessors never repeat the cast; a row on
            ' any table other than a UserTable fails here.
            Me.m_UserTable = CType(Me.Table, Schema.UserTable)
        End Sub
        Public Property UserID() As Integer
            Get
                Return CType(Me(Me.m_UserTable.UserIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_UserTable.UserIDColumn) = Value
            End Set
        End Property

        Public Property DateStamp() As Date
            Get
                Return CType(Me(Me.m_UserTable.DateStampColumn), Date)
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_UserTable.DateStampColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' IsDisabled throws on a DBNull cell instead of treating it as False;
        ''' IsIsDisabledColumnNull tells the two apart.
        ''' </summary>
        Public Property IsDisabled() As Boolean
            Get
                Return CType(Me(Me.m_UserTable.IsDisabledColumn), Boolean)
            End Get
            Set(ByVal Value As Boolean)
                Me(Me.m_UserTable.IsDisabledColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Name can be an empty string or DBNull, and only IsNameColumnNull separates them; the
        ''' getter throws on DBNull.
        ''' </summary>
        Public Property Name() As String
            Get
                Return CType(Me(Me.m_UserTable.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_UserTable.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' PermissionID and RoleID are stored as plain integers; nothing in this class checks them
        ''' against another table.
        ''' </summary>
        Public Property PermissionID() As Integer
            Get
                Return CType(Me(Me.m_UserTable.PermissionIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_UserTable.PermissionIDColumn) = Value
            End Set
        End Property

        Public Property RoleID() As Integer
            Get
                Return CType(Me(Me.m_UserTable.RoleIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_UserTable.RoleIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The user row's null tests return True exactly when the matching getter would throw.
        ''' </summary>
        Public Function IsUserIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_UserTable.UserIDColumn)
        End Function

        Public Function IsDateStampColumnNull() As Boolean
            Return Me.IsNull(Me.m_UserTable.DateStampColumn)
        End Function

        Public Function IsIsDisabledColumnNull() As Boolean
            Return Me.IsNull(Me.m_UserTable.IsDisabledColumn)
        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_UserTable.NameColumn)
        End Function

        Public Function IsPermissionIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_UserTable.PermissionIDColumn)
        End Function

        Public Function IsRoleIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_UserTable.RoleIDColumn)
        End Function

        ''' <summary>
        ''' Clearing a user cell goes through the indexer and fails if that column is defined as not
        ''' allowing nulls.
        ''' </summary>
        Public Sub SetUserIDColumnNull()
            Me(Me.m_UserTable.UserIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetDateStampColumnNull()
            Me(Me.m_UserTable.DateStampColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetIsDisabledColumnNull()
            Me(Me.m_UserTable.IsDisabledColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_UserTable.NameColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetPermissionIDColumnNull()
            Me(Me.m_UserTable.PermissionIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetRoleIDColumnNull()
            Me(Me.m_UserTable.RoleIDColumn) = System.Convert.DBNull
        End Sub
    End Class


    ''' <summary>
    ''' Typed row for VeteranTypeTable, a two-column table of an ID and a name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class VeteranTypeRow
        Inherits System.Data.DataRow

        Private m_VeteranTypeTable As Schema.VeteranTypeTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties the row to VeteranTypeTable; the column objects used below come from
            ' that instance.
            Me.m_VeteranTypeTable = CType(Me.Table, Schema.VeteranTypeTable)
        End Sub

        Public Property VeteranTypeID() As Integer
            Get
                ' Throws on DBNull; call IsVeteranTypeIDColumnNull first for rows that are not yet
                ' filled in.
                Return CType(Me(Me.m_VeteranTypeTable.VeteranTypeIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_VeteranTypeTable.VeteranTypeIDColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_VeteranTypeTable.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_VeteranTypeTable.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Each null test covers one column, so a row can report a null Name while its ID is set.
        ''' </summary>
        Public Function IsVeteranTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_VeteranTypeTable.VeteranTypeIDColumn)
        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_VeteranTypeTable.NameColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull through the indexer, so column change events fire and non-nullable columns
        ''' reject it.
        ''' </summary>
        Public Sub SetVeteranTypeIDColumnNull()
            Me(Me.m_VeteranTypeTable.VeteranTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_VeteranTypeTable.NameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Typed row for WageTable. It holds one employee's wage record: a group of Double amounts plus
    ''' integer tax status and wage type.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class WageRow
        Inherits System.Data.DataRow

        ''' <summary>
        ''' WageTable is named without the Schema qualifier because this class already sits inside
        ''' the Schema namespace.
        ''' </summary>
        Private m_WageTable As WageTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast fails unless the row belongs to a WageTable instance.
            Me.m_WageTable = CType(Me.Table, WageTable)
        End Sub
        Public Property WageID() As Integer
            Get
                Return CType(Me(Me.m_WageTable.WageIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WageTable.WageIDColumn) = Value
            End Set
        End Property

        Public Property EmployeeID() As Integer
            Get
                Return CType(Me(Me.m_WageTable.EmployeeIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WageTable.EmployeeIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The Double getters throw on DBNull rather than returning 0.0, so each amount needs its
        ''' own null check before reading.
        ''' </summary>
        Public Property Federal() As Double
            Get
                Return CType(Me(Me.m_WageTable.FederalColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.FederalColumn) = Value
            End Set
        End Property

        Public Property Insurance() As Double
            Get
                Return CType(Me(Me.m_WageTable.InsuranceColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.InsuranceColumn) = Value
            End Set
        End Property

        Public Property Medicare() As Double
            Get
                Return CType(Me(Me.m_WageTable.MedicareColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.MedicareColumn) = Value
            End Set
        End Property

        Public Property Other() As Double
            Get
                Return CType(Me(Me.m_WageTable.OtherColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.OtherColumn) = Value
            End Set
        End Property

        Public Property OvertimeRate() As Double
            Get
                Return CType(Me(Me.m_WageTable.OvertimeRateColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.OvertimeRateColumn) = Value
            End Set
        End Property

        Public Property SocialSecurity() As Double
            Get
                Return CType(Me(Me.m_WageTable.SocialSecurityColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.SocialSecurityColumn) = Value
            End Set
        End Property

        Public Property State() As Double
            Get
                Return CType(Me(Me.m_WageTable.StateColumn), Double)
            End Get
            Set(ByVal Value As Double)
                Me(Me.m_WageTable.StateColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' TaxStatus is a plain integer code; this class gives its values no meaning and checks no
        ''' range.
        ''' </summary>
        Public Property TaxStatus() As Integer
            Get
                Return CType(Me(Me.m_WageTable.TaxStatusColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WageTable.TaxStatusColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' As in TargetRow, the property is named Value, so inside its setter the name refers to
        ''' the Double parameter.
        ''' </summary>
        Public Property Value() As Double
            Get
                Return CType(Me(Me.m_WageTable.ValueColumn), Double)
            End Get
            Set(ByVal Value As Double)
                ' This stores the parameter; because the Set parameter shadows the property, there
                ' is no recursion.
                Me(Me.m_WageTable.ValueColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' WageTypeID is an integer; any link to WageTypeRow is defined outside this class, if at
        ''' all.
        ''' </summary>
        Public Property WageTypeID() As Integer
            Get
                Return CType(Me(Me.m_WageTable.WageTypeIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WageTable.WageTypeIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The wage row's null tests check one column each and return True exactly when that
        ''' column's getter would throw.
        ''' </summary>
        Public Function IsWageIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.WageIDColumn)
        End Function

        Public Function IsEmployeeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.EmployeeIDColumn)
        End Function

        Public Function IsFederalColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.FederalColumn)
        End Function

        Public Function IsInsuranceColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.InsuranceColumn)
        End Function

        Public Function IsMedicareColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.MedicareColumn)
        End Function

        Public Function IsOtherColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.OtherColumn)
        End Function

        Public Function IsOvertimeRateColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.OvertimeRateColumn)
        End Function

        Public Function IsSocialSecurityColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.SocialSecurityColumn)
        End Function

        Public Function IsStateColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.StateColumn)
        End Function

        Public Function IsTaxStatusColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.TaxStatusColumn)
        End Function

        Public Function IsValueColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.ValueColumn)
        End Function

        Public Function IsWageTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTable.WageTypeIDColumn)
        End Function

        ''' <summary>
        ''' Clearing a wage column stores DBNull and goes through the table's column change events
        ''' like a setter.
        ''' </summary>
        Public Sub SetWageIDColumnNull()
            Me(Me.m_WageTable.WageIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetEmployeeIDColumnNull()
            Me(Me.m_WageTable.EmployeeIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetFederalColumnNull()
            Me(Me.m_WageTable.FederalColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetInsuranceColumnNull()
            Me(Me.m_WageTable.InsuranceColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetMedicareColumnNull()
            Me(Me.m_WageTable.MedicareColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetOtherColumnNull()
            Me(Me.m_WageTable.OtherColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetOvertimeRateColumnNull()
            Me(Me.m_WageTable.OvertimeRateColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetSocialSecurityColumnNull()
            Me(Me.m_WageTable.SocialSecurityColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetStateColumnNull()
            Me(Me.m_WageTable.StateColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetTaxStatusColumnNull()
            Me(Me.m_WageTable.TaxStatusColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetValueColumnNull()
            Me(Me.m_WageTable.ValueColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetWageTypeIDColumnNull()
            Me(Me.m_WageTable.WageTypeIDColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Typed row for WageTypeTable, with an ID, a name and a description.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class WageTypeRow
        Inherits System.Data.DataRow

        Private m_WageTypeTable As WageTypeTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cached reference must be a WageTypeTable; any other table makes this cast throw.
            Me.m_WageTypeTable = CType(Me.Table, WageTypeTable)
        End Sub
        Public Property WageTypeID() As Integer
            Get
                Return CType(Me(Me.m_WageTypeTable.WageTypeIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WageTypeTable.WageTypeIDColumn) = Value
            End Set
        End Property

        Public Property Description() As String
            Get
                ' Description throws on DBNull like Name; IsDescriptionColumnNull is the
                ' non-throwing test.
                Return CType(Me(Me.m_WageTypeTable.DescriptionColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_WageTypeTable.DescriptionColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_WageTypeTable.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_WageTypeTable.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The wage type row's null tests check one column each, and each returns True only when
        ''' that column's getter would throw.
        ''' </summary>
        Public Function IsWageTypeIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTypeTable.WageTypeIDColumn)
        End Function

        Public Function IsDescriptionColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTypeTable.DescriptionColumn)
        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_WageTypeTable.NameColumn)
        End Function

        ''' <summary>
        ''' Stores DBNull in one column, subject to that column's AllowDBNull setting.
        ''' </summary>
        Public Sub SetWageTypeIDColumnNull()
            Me(Me.m_WageTypeTable.WageTypeIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetDescriptionColumnNull()
            Me(Me.m_WageTypeTable.DescriptionColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_WageTypeTable.NameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Typed row for WeekDayTable, with an ID and a name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class WeekDayRow
        Inherits System.Data.DataRow

        Private m_WeekDayTable As WeekDayTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast throws unless the row's table is a WeekDayTable.
            Me.m_WeekDayTable = CType(Me.Table, WeekDayTable)
        End Sub
        Public Property WeekDayID() As Integer
            Get
                ' Throws on DBNull; check IsWeekDayIDColumnNull for rows that are not yet
                ' populated.
                Return CType(Me(Me.m_WeekDayTable.WeekDayIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WeekDayTable.WeekDayIDColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_WeekDayTable.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_WeekDayTable.NameColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' Returns True when the ID cell holds DBNull, the case in which the WeekDayID getter
        ''' throws.
        ''' </summary>
        Public Function IsWeekDayIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_WeekDayTable.WeekDayIDColumn)
        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_WeekDayTable.NameColumn)
        End Function

        ''' <summary>
        ''' Writes DBNull through the indexer, so column change events fire for the cleared ID.
        ''' </summary>
        Public Sub SetWeekDayIDColumnNull()
            Me(Me.m_WeekDayTable.WeekDayIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_WeekDayTable.NameColumn) = System.Convert.DBNull
        End Sub
    End Class

    ''' <summary>
    ''' Typed row for WeekTable, with an ID, a name and start and end dates.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Public Class WeekRow
        Inherits System.Data.DataRow

        Private m_WeekTable As WeekTable

        Friend Sub New(ByVal rb As System.Data.DataRowBuilder)
            MyBase.New(rb)
            ' The cast ties this row to WeekTable; accessors below rely on its StartDate and
            ' EndDate column objects.
            Me.m_WeekTable = CType(Me.Table, WeekTable)
        End Sub
        Public Property WeekID() As Integer
            Get
                Return CType(Me(Me.m_WeekTable.WeekIDColumn), Integer)
            End Get
            Set(ByVal Value As Integer)
                Me(Me.m_WeekTable.WeekIDColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' EndDate and StartDate are written independently, and nothing in this class compares
        ''' them, so the stored pair is exactly what callers assign.
        ''' </summary>
        Public Property EndDate() As Date
            Get
                ' CType to Date throws on DBNull; IsEndDateColumnNull must be checked first for a
                ' week that has no end date.
                Return CType(Me(Me.m_WeekTable.EndDateColumn), Date)
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_WeekTable.EndDateColumn) = Value
            End Set
        End Property

        Public Property Name() As String
            Get
                Return CType(Me(Me.m_WeekTable.NameColumn), String)
            End Get
            Set(ByVal Value As String)
                Me(Me.m_WeekTable.NameColumn) = Value
            End Set
        End Property

        Public Property StartDate() As Date
            Get
                Return CType(Me(Me.m_WeekTable.StartDateColumn), Date)
            End Get
            Set(ByVal Value As Date)
                Me(Me.m_WeekTable.StartDateColumn) = Value
            End Set
        End Property

        ''' <summary>
        ''' The week row's null tests return True when the matching getter would throw; each checks
        ''' a single column.
        ''' </summary>
        Public Function IsWeekIDColumnNull() As Boolean
            Return Me.IsNull(Me.m_WeekTable.WeekIDColumn)
        End Function

        Public Function IsEndDateColumnNull() As Boolean
            Return Me.IsNull(Me.m_WeekTable.EndDateColumn)
        End Function

        Public Function IsNameColumnNull() As Boolean
            Return Me.IsNull(Me.m_WeekTable.NameColumn)
        End Function

        Public Function IsStartDateColumnNull() As Boolean
            Return Me.IsNull(Me.m_WeekTable.StartDateColumn)
        End Function

        ''' <summary>
        ''' Each week clear routine writes DBNull to one column only; the other cells of the row are
        ''' left as they are.
        ''' </summary>
        Public Sub SetWeekIDColumnNull()
            Me(Me.m_WeekTable.WeekIDColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetEndDateColumnNull()
            Me(Me.m_WeekTable.EndDateColumn) = System.Convert.DBNull
        End Sub

        Public Sub SetNameColumnNull()
            Me(Me.m_WeekTable.NameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Clearing StartDate does not touch EndDate.
        ''' </summary>
        Public Sub SetStartDateColumnNull()
            Me(Me.m_WeekTable.StartDateColumn) = System.Convert.DBNull
        End Sub
    End Class

End Namespace
