' Holds one wage record for an employee: identifiers, several Double deduction and rate amounts, a
' tax status code and a wage value. It can be filled from individual arguments or from a
' Schema.WageRow. The Employee and WageType objects are fetched through their facades on first
' read, using the stored EmployeeID and WageTypeID. Save, Delete and Update only raise the Create,
' Remove and Edit events with this object in the event args, so persistence happens only if a
' subscriber handles those events.
Option Strict On
Imports System
Imports System.Text
Imports System.Data.SqlClient
Imports System.Data.SqlTypes

Imports Common.Business
Imports Database

Namespace Common.Business

#Region " Wage "
	
	''' <summary>
	''' Wage Base Class.
	''' </summary>
	<Serializable()> _
	Public Class Wage
		
#Region " Member Variables "
		
		''' <summary>
		''' Starts at -1, unlike the other id fields, which start at 0, and keeps that value until a
		''' constructor or the WageID setter assigns one.
		''' </summary>
		Private m_WageID As Int32 = -1
		''' <summary>
		''' A value of 0 here, or in m_WageTypeID, makes the matching lazy loader skip its query, so
		''' a default-constructed Wage has no Employee or WageType.
		''' </summary>
		Private m_EmployeeID As Int32 = 0
		Private m_Federal As Double = 0
		Private m_Insurance As Double = 0
		Private m_Medicare As Double = 0
		Private m_Other As Double = 0
		Private m_OvertimeRate As Double = 0
		Private m_SocialSecurity As Double = 0
		Private m_State As Double = 0
		Private m_TaxStatus As Int32 = 0
		Private m_Value As Double = 0
		Private m_WageTypeID As Int32 = 0
		
		''' <summary>
		''' Cached related objects. They stay Nothing until a property getter loads them or a caller
		''' sets them, and changing EmployeeID or WageTypeID later does not clear them.
		''' </summary>
		Private m_Employee As Employee
		Private m_WageType As WageType
		
#End Region
		
#Region " Constructors "
		
		Public Sub New()
			
			InitializeClass()
			
		End Sub
		
		
		''' <summary>
		''' Copies every argument as given, with no range checks, and does not call InitializeClass.
		''' The related objects are left for the lazy getters.
		''' </summary>
		Public Sub New (ByVal WageID As Int32, ByVal EmployeeID As Int32, ByVal Federal As Double, ByVal Insurance As Double, ByVal Medicare As Double, ByVal Other As Double, ByVal OvertimeRate As Double, ByVal SocialSecurity As Double, ByVal State As Double, ByVal TaxStatus As Int32, ByVal Value As Double, ByVal WageTypeID As Int32)
			
			m_WageID = WageID
			m_EmployeeID = EmployeeID
			m_Federal = Federal
			m_Insurance = Insurance
			m_Medicare = Medicare
			m_Other = Other
			m_OvertimeRate = OvertimeRate
			m_SocialSecurity = SocialSecurity
			m_State = State
			m_TaxStatus = TaxStatus
			m_Value = Value
			m_WageTypeID = WageTypeID
			
		End Sub
		
		''' <summary>
		''' Copies the typed row's columns one by one, so a null-valued column surfaces through the
		''' row's own accessor rather than being handled here.
		''' </summary>
		Public Sub New(ByVal row As Schema.WageRow)
			
			m_WageID = row.WageID
			m_EmployeeID = row.EmployeeID
			m_Federal = row.Federal
			m_Insurance = row.Insurance
			m_Medicare = row.Medicare
			m_Other = row.Other
			m_OvertimeRate = row.OvertimeRate
			m_SocialSecurity = row.SocialSecurity
			m_State = row.State
			m_TaxStatus = row.TaxStatus
			m_Value = row.Value
			m_WageTypeID = row.WageTypeID
			
		End Sub
		
#End Region
		
#Region " Public Properties "
		
		Public Property WageID() As Int32
			Get
				Return m_WageID
			End Get
			Set(ByVal Value As Int32)
				m_WageID = Value
			End Set
		End Property
		
		Public Property EmployeeID() As Int32
			Get
				Return m_EmployeeID
			End Get
			Set(ByVal Value As Int32)
				m_EmployeeID = Value
			End Set
		End Property
		
		Public Property Federal() As Double
			Get
				Return m_Federal
			End Get
			Set(ByVal Value As Double)
				m_Federal = Value
			End Set
		End Property
		
		Public Property Insurance() As Double
			Get
				Return m_Insurance
			End Get
			Set(ByVal Value As Double)
				m_Insurance = Value
			End Set
		End Property
		
		Public Property Medicare() As Double
			Get
				Return m_Medicare
			End Get
			Set(ByVal Value As Double)
				m_Medicare = Value
			End Set
		End Property
		
		Public Property Other() As Double
			Get
				Return m_Other
			End Get
			Set(ByVal Value As Double)
				m_Other = Value
			End Set
		End Property
		
		Public Property OvertimeRate() As Double
			Get
				Return m_OvertimeRate
			End Get
			Set(ByVal Value As Double)
				m_OvertimeRate = Value
			End Set
		End Property
		
		Public Property SocialSecurity() As Double
			Get
				Return m_SocialSecurity
			End Get
			Set(ByVal Value As Double)
				m_SocialSecurity = Value
			End Set
		End Property
		
		Public Property State() As Double
			Get
				Return m_State
			End Get
			Set(ByVal Value As Double)
				m_State = Value
			End Set
		End Property
		
		Public Property TaxStatus() As Int32
			Get
				Return m_TaxStatus
			End Get
			Set(ByVal Value As Int32)
				m_TaxStatus = Value
			End Set
		End Property
		
		Public Property Value() As Double
			Get
				Return m_Value
			End Get
			Set(ByVal newValue As Double)
				m_Value = newValue
			End Set
		End Property
		
		Public Property WageTypeID() As Int32
			Get
				Return m_WageTypeID
			End Get
			Set(ByVal Value As Int32)
				m_WageTypeID = Value
			End Set
		End Property
		
		Public Property Employee() As Employee
			Get
				' Only a Nothing cache triggers a load, so a lookup that finds no employee is
				' repeated on every read of this property.
				If m_Employee Is Nothing Then
					LazyLoadEmployee()
				End If
				Return m_Employee
			End Get
			Set(ByVal Value As Employee)
				m_Employee = Value
			End Set
		End Property
		
		Public Property WageType() As WageType
			Get
				' Works like the Employee getter: an id of 0 or less, or a missing row, returns
				' Nothing.
				If m_WageType Is Nothing Then
					LazyLoadWageType()
				End If
				Return m_WageType
			End Get
			Set(ByVal Value As WageType)
				m_WageType = Value
			End Set
		End Property
		
#End Region
		
#Region " Event Interface "
		
		''' <summary>
		''' Save, Delete and Update each raise one of these events. Raising an event with no
		''' handlers attached does nothing, so those methods have no effect until something
		''' subscribes.
		''' </summary>
		Public Event Create As WageEventHandler
		Public Event Remove As WageEventHandler
		Public Event Edit As WageEventHandler
		
#End Region
		
#Region " Public Methods "
		
		Private Sub InitializeClass()
			
		End Sub
		
		Public Sub Save()
			
			' Passes this instance both as sender and inside WageEventArgs, so a handler can reach
			' the wage through either one.
			RaiseEvent Create(Me, New WageEventArgs(Me))
			
		End Sub
		
		Public Sub [Delete]()
			
			RaiseEvent Remove(Me, New WageEventArgs(Me))
			
		End Sub
		
		Public Sub Update()
			
			RaiseEvent Edit(Me, New WageEventArgs(Me))
			
		End Sub
		
		Private Sub LazyLoadEmployee()
			' Only positive ids are looked up. For example, EmployeeID 42 builds the filter
			' "[EmployeeID]=42", and 0 or -1 leaves m_Employee as Nothing.
			If m_EmployeeID > 0 Then
				Dim f As New EmployeeFacade()
				Dim where As String = "[EmployeeID]=" + m_EmployeeID.ToString()
				' FirstOrDefault takes the first match, or returns Nothing when the list is empty,
				' which the Employee getter then returns as is.
				m_Employee = System.Linq.Enumerable.FirstOrDefault(f.GetEmployeeListWhere(where))
			End If
		End Sub
		
		Private Sub LazyLoadWageType()
			If m_WageTypeID > 0 Then
				Dim f As New WageTypeFacade()
				Dim where As String = "[WageTypeID]=" + m_WageTypeID.ToString()
				' Same pattern as the employee lookup, filtering by "[WageTypeID]=" plus the id.
				m_WageType = System.Linq.Enumerable.FirstOrDefault(f.GetWageTypeListWhere(where))
			End If
		End Sub
		
		Public Overrides Function ToString() As String
			
			Try
				
				Dim sb As New StringBuilder()
				' Builds "Name=value::" pairs in declaration order, with a trailing "::". For
				' example, the output starts "WageID=5::EmployeeID=2::". Doubles format with the
				' current culture.
				sb.Append("WageID=" & WageID.ToString() & "::")
				sb.Append("EmployeeID=" & EmployeeID.ToString() & "::")
				sb.Append("Federal=" & Federal.ToString() & "::")
				sb.Append("Insurance=" & Insurance.ToString() & "::")
				sb.Append("Medicare=" & Medicare.ToString() & "::")
				sb.Append("Other=" & Other.ToString() & "::")
				sb.Append("OvertimeRate=" & OvertimeRate.ToString() & "::")
				sb.Append("SocialSecurity=" & SocialSecurity.ToString() & "::")
				sb.Append("State=" & State.ToString() & "::")
				sb.Append("TaxStatus=" & TaxStatus.ToString() & "::")
				sb.Append("Value=" & Value.ToString() & "::")
				sb.Append("WageTypeID=" & WageTypeID.ToString() & "::")
				Return sb.ToString()
				
			Catch ex As Exception
				
				' Any exception while formatting yields an empty string instead of propagating.
				Return ""
				
			End Try
			
		End Function
		
#End Region
		
	End Class

#End Region 'Wage

End Namespace
