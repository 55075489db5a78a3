Imports System.Data.OleDb

Namespace Database
''' <summary>
''' Hands out Jet stand-in objects typed as IDb interfaces, so AccessDb depends on those interfaces only.
''' </summary>
Public Class DbSingletonFactoryOleDb
	''' <summary>
	''' Created eagerly by the field initializer; the private constructor prevents other instances.
	''' </summary>
	Private Shared _instance As DbSingletonFactoryOleDb = New DbSingletonFactoryOleDb()

	Private Sub New()

		InitializeClass()

	End Sub

	Public Shared ReadOnly Property Instance() As DbSingletonFactoryOleDb
		Get
			Return _instance
		End Get
	End Property

	Private Sub InitializeClass()
	End Sub

	Public Function CreateConnection() As IDbConnection

		Return New Jet.JetConnection()

	End Function

	Public Function CreateCommand() As IDbCommand

		Return New Jet.JetCommand()

	End Function

	''' <summary>
	''' Casts to JetCommand, so any other command type throws InvalidCastException. The command's
	''' connection must already be open.
	''' </summary>
	Public Function CreateDataReader(ByVal command As IDbCommand) As IDataReader

		Return CType(command, Jet.JetCommand).ExecuteReader()

	End Function

	Public Function CreateDataAdapter() As IDbDataAdapter

		Return New Jet.JetDataAdapter()
	
	End Function

End Class
End Namespace
