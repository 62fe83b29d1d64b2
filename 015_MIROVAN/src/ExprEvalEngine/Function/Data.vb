Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Data.Odbc
Imports System.Xml
Imports MIROVAN.ExprEvalEngine
Imports MIROVAN.ExprEvalEngine.Parse


Namespace ExprEvalEngine.Function

	''' <summary>
	''' DataSets, Database and Sql
	''' </summary>
	Public Class Data
		Inherits FunctionDelegate

		''' <summary>
		''' Data Type enum
		''' </summary>
		Enum DataTypes
			''' <summary>
			''' Members are numbered from 0 in declaration order, so MS_SQL is also the value of an
			''' unset DataTypes. Inserting or reordering members shifts the number of every member
			''' after it.
			''' </summary>
			MS_SQL
			MDB
			ODBC
			OLEDB
			MySQL
		End Enum

		' Provider String
		Public Const JET_PROVIDER As String = "Microsoft.ACE.OLEDB.12.0"
		''' <summary>
		''' Public constants are copied as literals into the assemblies that use them, so a changed
		''' value reaches another assembly only when that assembly is rebuilt.
		''' </summary>
		Public Const JET_PROVIDER_OLEDB As String = "Microsoft.Access.OLEDB.10.0"
		Public Const SQL_PROVIDER As String = "SQLOLEDB"
		Public Const MSDASQL_PROVIDER As String = "MSDASQL"

		' Constructors
		Sub New()
		End Sub
		Sub New(ByVal sName As String)
			MyBase.New(sName)
		End Sub
		Sub New(ByVal sName As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, iScope, iSort)
			' This goes through the Delegate property, which writes the same private field the
			' FunctionDelegate constructors fill, so the getter returns xFunc.
			Me.Delegate = xFunc
		End Sub
		Sub New(ByVal sName As String, ByVal sDescription As String, ByVal xFunc As [Delegate], Optional ByVal iScope As Integer = 0, Optional ByVal iSort As Integer = 0)
			MyBase.New(sName, sDescription, iScope, iSort)
			Me.Delegate = xFunc
		End Sub

		' ======================================================================
		' SQL
		' ======================================================================
		''' <summary>
		''' Convert SQL to XML
		''' </summary>
		''' <param name="args())">Sql Function Arguments</param>
		''' <returns>DataSet created from MDB</returns>
		''' <remarks></remarks>
		Public Shared Function SQLToXML(ByVal args() As Object) As String

			' args is not read, so an empty or Nothing array does not throw. The result is
			' Nothing, not an empty string.
			Return Nothing

		End Function

		''' <summary>
		''' Convert SQL to XSD
		''' </summary>
		''' <param name="args())">Sql Function Arguments</param>
		''' <returns>DataSet created from MDB</returns>
		''' <remarks></remarks>
		Public Shared Function SQLToXSD(ByVal args() As Object) As String

			Return Nothing

		End Function

		''' <summary>
		''' Convert SQL to JSon
		''' </summary>
		''' <param name="args())">Sql Function Arguments</param>
		''' <returns>DataSet created from MDB</returns>
		''' <remarks></remarks>
		Public Shared Function SQLToJSon(ByVal args() As Object) As String

			Return Nothing

		End Function

		''' <summary>
		''' Convert SQL to CSV
		''' </summary>
		''' <param name="args())">Sql Function Arguments</param>
		''' <returns>DataSet created from MDB</returns>
		''' <remarks></remarks>
		Public Shared Function SQLToCSV(ByVal args() As Object) As String

			Return Nothing

		End Function

		''' <summary>
		''' Convert SQL to Data
		''' </summary>
		''' <param name="args())">Sql Function Arguments</param>
		''' <returns>DataSet created from MDB</returns>
		''' <remarks></remarks>
		Public Shared Function SQLToData(ByVal args() As Object) As System.Data.DataSet

			' The result is Nothing, not an empty DataSet, so callers must test for Nothing before
			' reading its tables.
			Return Nothing

		End Function

	End Class

End Namespace
