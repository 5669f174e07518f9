' Holds database settings: a Jet OLE DB connection-string template, two type-code constants and
' read-only access to the stored connection string and database name. The properties only read
' fields and return Nothing until those fields are assigned.
Option Strict Off
Imports RowPro.OleDb

Partial Public Class clsDatabase
#Region "Enumerated Types"

	Public Const DBString As Integer = 0
	Public Const DBInteger As Integer = 1

#End Region

#Region "Constants"

	''' <summary>
	''' Format template where {0} takes the database file path, so String.Format(Provider, path)
	''' yields a complete connection string.
	''' </summary>
	Public Const Provider As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source={0};Jet OLEDB:Database Password=<DB_PASSWORD>"

#End Region

#Region "Member Variables"

	Private strDBConnectionString As String
	Private strApplicationDirectory As String
	Private strEmailAssist As String
	Private blnUseTests As Boolean

#End Region

#Region "sql"

	'===================================================================
	' TABLES

	'===================================================================
	'CREATE 

	'===================================================================
	'READ


#End Region

#Region "Public Properties"

	''' <summary>
	''' Returns the stored value unchanged; no Provider formatting happens here.
	''' </summary>
	Public ReadOnly Property DBConnectionString() As String
		Get
			'- returns the database connection string
			DBConnectionString = strDBConnectionString

		End Get
	End Property

	Public ReadOnly Property DBName() As String
		Get
			DBName = strDBName

		End Get
	End Property

#End Region

#Region "Events"

#End Region

#Region "Form Constructors"

#End Region

#Region "Private Functions & Subroutines"

#End Region

#Region "Public Subroutines And Functions"
#End Region

End Class
