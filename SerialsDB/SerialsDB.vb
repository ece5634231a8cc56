Option Strict Off
Option Explicit On 
Imports System.IO


Public Class SerialsDB
	Inherits System.ComponentModel.Component


#Region " Component Designer generated code "

	Public Sub New(ByVal Container As System.ComponentModel.IContainer)
		MyClass.New()

		'Required for Windows.Forms Class Composition Designer support
		Container.Add(Me)
	End Sub

	''' <summary>
	''' Defaults to SQL Server through the mDBType field initializer; the field initializer for
	''' mstrDSN runs before this body, so the assignment below wins.
	''' </summary>
	Public Sub New()
		MyBase.New()

		'This call is required by the Component Designer.
		InitializeComponent()
		mstrDSN = "Server=(local);database=serials;uid=serials;pwd=YOUR_PASSWORD;trusted_Connection=yes;"

		'Add any initialization after the InitializeComponent() call

	End Sub

	'Component overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(disposing)
	End Sub

	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
	End Sub

#End Region
#Region " ========      Public Methods   =============================="

	Public Enum DBType
		SQLserver = 1
		Access = 2
	End Enum

	''' <summary>
	''' Values other than SQLserver or Access leave mstrDSN empty and match no case in RunSQL or
	''' GetDataView, so nothing runs and GetDataView returns Nothing.
	''' </summary>
	Public Sub New(ByVal DBType As DBType)
		' Initialize new DBType Object
		mDBType = DBType
		Select Case mDBType
			Case DBType.SQLserver
				mstrDSN = "Server=(local);database=serials;uid=serials;pwd=YOUR_PASSWORD;trusted_Connection=yes;"
			Case DBType.Access
				mstrDSN = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=SerialNumbers.snd"
		End Select

		InitializeComponent()
	End Sub

	Public Sub AddNew(ByVal Application As String, ByVal Serial As String, ByVal Category As Short)
		' Add a new Serial Numberto the Data Base
		Dim sql As String

		' Single quotes are doubled so text like Joe's App becomes 'Joe''s App' inside the
		' literal; Category is a Short and goes in unquoted.
		sql = "INSERT INTO SerialNums (App, SerialNum, CatID) VALUES ('" & _
				  Application.Replace("'", "''") & _
				  "', '" & Serial.Replace("'", "''") & _
				  "', " & Category & ")"
		Try
			RunSQL(sql)
		Catch exc As Exception
			' Keeps the original error number and source and adds the failing SQL to the
			' description.
			Err.Raise(Err.Number, Err.Source, Err.Description & vbCrLf & sql)
		End Try
	End Sub

	Public Sub AddNewCategory(ByVal Category As String)
		' Add a new Category to the Data Base
		Dim sql As String

		sql = "INSERT INTO Categories (Category) VALUES ('" & Category.Replace("'", "''") & "')"
		Try
			RunSQL(sql)
		Catch exc As Exception
			Err.Raise(Err.Number, Err.Source, Err.Description & vbCrLf & sql)
		End Try

	End Sub

	Public Sub Delete(ByVal ApplicationID As Integer)
		'Delete the specified Application
		Dim sql As String

		sql = "DELETE FROM SerialNums WHERE AppID = " & ApplicationID.ToString
		Try
			RunSQL(sql)
		Catch exc As Exception
			Err.Raise(Err.Number, Err.Source, Err.Description & vbCrLf & sql)
		End Try

	End Sub

	Public Sub DeleteCategory(ByVal CategoryID As Integer)
		' Delete the dpecified catagory
		Dim sql As String
		Dim dv As DataView

		sql = "SELECT * FROM SerialNums WHERE CatID = " & CategoryID.ToString
		Try
			dv = GetDataView(sql)
			' Any serial number still pointing at this category blocks the delete, so the
			' check must come before the DELETE below.
			If dv.Count > 0 Then
				Err.Raise(10100, "Application data", "Cannot Delete Category, some serial numbers are using it")
			End If
			sql = "DELETE FROM Categories WHERE CatID = " & CategoryID.ToString
			RunSQL(sql)
		Catch exc As Exception
			If Err.Number = 10100 Then 'this is the right number
				Err.Raise(Err.Number, Err.Source, Err.Description)
			End If
			Err.Raise(Err.Number, Err.Source, Err.Description & vbCrLf & sql)
		End Try

	End Sub

	Public Sub Modify(ByVal ApplicationID As Integer, ByVal Application As String, ByVal Serial As String, ByVal Category As Short)
		' Modify the spefified application
		Dim sql As String
		sql = "UPDATE SerialNums SET App = '" & Application.Replace("'", "''") & _
				 "', SerialNum = '" & Serial.Replace("'", "''") & _
				 "', CatID = " & Category.ToString & _
		 " WHERE AppID = " & ApplicationID.ToString
		Try
			RunSQL(sql)
		Catch exc As Exception
			Err.Raise(Err.Number, Err.Source, Err.Description & vbCrLf & sql)
		End Try
	End Sub

	Public Sub ModifyCategory(ByVal CategoryID As Integer, ByVal Category As String)
		' modify the specified category - change name
		Dim sql As String
		sql = "UPDATE Categories SET Category = '" & Category.Replace("'", "''") & "' " & _
				"WHERE CatID = " & CategoryID.ToString
		Try
			RunSQL(sql)
		Catch exc As Exception
			Err.Raise(Err.Number, Err.Source, Err.Description & vbCrLf & sql)
		End Try
	End Sub
	Public Function GetApp(ByVal AppID As Integer) As DataView
		' Return a dataset that contains info about the specified application
		Dim sql As String
		Dim exc As Exception

		Try
			sql = "SELECT * FROM vwSerialNums WHERE AppID = " & AppID
			GetApp = GetDataView(sql)
		Catch exc
			Err.Raise(Err.Number, , Err.Description & vbCrLf & sql)
		End Try
	End Function

	Public Function GetCategories() As DataView
		' Return the list of catrgoies
		Dim sql As String
		Dim exc As Exception

		Try
			sql = "SELECT * FROM Categories ORDER BY Category"
			GetCategories = GetDataView(sql)
		Catch exc
			Err.Raise(Err.Number, , Err.Description & vbCrLf & sql)
		End Try


	End Function

	Public Function SearchFor(ByVal SearchString As String) As DataView
		' This is an extended search meant for now, when there is no direct use interface
		' so the method name is a little misleading
		' Retreives all serial numbers for applications with names containing a given string
		Dim sql As String
		Dim exc As Exception

		Try
			Select Case mDBType
				Case DBType.SQLserver
					' SQL Server goes through a stored procedure, while Access queries the
					' view directly with % wildcards on both sides; a % inside SearchString
					' also acts as a wildcard.
					sql = "spFindNums '" & SearchString.Replace("'", "''") & "'"
				Case DBType.Access
					sql = "SELECT * FROM vwSerialNums WHERE App Like '%" & SearchString.Replace("'", "''") & "%'"
			End Select
			SearchFor = GetDataView(sql)
		Catch exc
			Err.Raise(Err.Number, , Err.Description & vbCrLf & sql)
		End Try

	End Function

	Public Function Search(ByVal SearchString As String) As DataView
		' This is a user friendly search of the database
		' Retrieves all serial numbers for applications with names containg a given string
		Dim sql As String
		Dim exc As Exception
		Try
			Select Case mDBType
				Case DBType.SQLserver
					sql = "spSearchNums '" & SearchString.Replace("'", "''") & "'"
				Case DBType.Access
					' Returns only three renamed columns for display, unlike SearchFor, which
					' returns every column of the view.
					sql = "SELECT Category, App AS Application, SerialNum as 'Serial Number' FROM vwSerialNums WHERE App Like '%" & SearchString.Replace("'", "''") & "%'"
			End Select
			Search = GetDataView(sql)
		Catch exc
			Err.Raise(Err.Number, , Err.Description & vbCrLf & sql)
		End Try

	End Function
	Public Function FilterByCategory(ByVal CategoryID As Integer) As DataView
		' retrieves all serial numbers for applications in a given category
		Dim sql As String
		Dim exc As Exception
		Try
			Select Case mDBType
				Case DBType.SQLserver
					' CategoryID is an Integer, so it is passed without quotes.
					sql = "spGetNumsForCat " & CategoryID
				Case DBType.Access
					sql = "SELECT * FROM vwSerialNums WHERE CatID=" & CategoryID
			End Select
			FilterByCategory = GetDataView(sql)
		Catch exc
			Err.Raise(Err.Number, , Err.Description & vbCrLf & sql)
		End Try

	End Function

#End Region

#Region " ========      Private Methods   =============================="

	Private mstrDSN As String = ""

	Private mDBType As DBType = DBType.SQLserver

	''' <summary>
	''' Opens a new connection for every statement; errors are logged, then re-raised with the
	''' same number, source and description so callers can append the SQL.
	''' </summary>
	Private Sub RunSQL(ByVal strSQL As String)
		'Executes an SQL string against the data base
		Dim mcnnSerials As SqlClient.SqlConnection
		Dim mcnnSerialsA As OleDb.OleDbConnection
		Dim mcmdSerials As SqlClient.SqlCommand
		Dim mcmdSerialsA As OleDb.OleDbCommand
		Dim exc As Exception

		Try
			Select Case mDBType
				Case DBType.SQLserver
					'Open connections with Serials database
					mcnnSerials = New SqlClient.SqlConnection(mstrDSN)
					mcmdSerials = New SqlClient.SqlCommand(strSQL, mcnnSerials)
					mcnnSerials.Open()

					'Run insertion query
					mcmdSerials.ExecuteNonQuery()
					mcnnSerials.Close()
				Case DBType.Access
					mcnnSerialsA = New OleDb.OleDbConnection(mstrDSN)
					mcmdSerialsA = New OleDb.OleDbCommand(strSQL, mcnnSerialsA)
					mcnnSerialsA.Open()

					'Run insertion query
					mcmdSerialsA.ExecuteNonQuery()
					mcnnSerialsA.Close()
			End Select
		Catch exc
			LogError(Err.Number.ToString, Err.Source.ToString, Err.Description.ToString, "RUNSQL")
			Err.Raise(Err.Number, Err.Source, Err.Description)
		Finally
			' A failed statement skips the Close calls above.
			If Not mcnnSerials Is Nothing Then mcnnSerials.Close()
			If Not mcnnSerialsA Is Nothing Then mcnnSerialsA.Close()
		End Try
	End Sub

	''' <summary>
	''' Each call builds a new DataSet, so the returned views never share data; Fill opens and
	''' closes the connection itself.
	''' </summary>
	Private Function GetDataView(ByVal strSQL As String) As DataView
		' Run an SQL SELECT and return requested information
		' as a dataview.  Clients can manipulate this dataview
		' as much as they like since it is entirely separate
		' from the dataview here in this object.
		Dim mcnnSerials As SqlClient.SqlConnection
		Dim mdadSerials As SqlClient.SqlDataAdapter
		Dim SerialsDataSet As DataSet
		Dim mcnnSerialsA As OleDb.OleDbConnection
		Dim mdadSerialsA As OleDb.OleDbDataAdapter
		Dim SerialsDataSetA As DataSet
		Dim exc As Exception
		Try

			Select Case mDBType
				Case DBType.SQLserver
					'Open connection to Serials database
					mcnnSerials = New SqlClient.SqlConnection(mstrDSN)

					'Declare new data set
					mdadSerials = New SqlClient.SqlDataAdapter(strSQL, mcnnSerials)
					SerialsDataSet = New DataSet
					mdadSerials.Fill(SerialsDataSet, "Serials")

					' Tables(0) is the "Serials" table just filled, the only table in this
					' DataSet.
					GetDataView = SerialsDataSet.Tables(0).DefaultView
				Case DBType.Access

					mcnnSerialsA = New OleDb.OleDbConnection(mstrDSN)
					mdadSerialsA = New OleDb.OleDbDataAdapter(strSQL, mcnnSerialsA)
					SerialsDataSetA = New DataSet
					mdadSerialsA.Fill(SerialsDataSetA, "Serials")

					GetDataView = SerialsDataSetA.Tables(0).DefaultView
			End Select
		Catch exc
			' The SQL goes into the log here because callers only add it to the raised
			' description.
			LogError(Err.Number.ToString, Err.Source.ToString, Err.Description.ToString & "   SQL= " & strSQL, "GetDataView")
			Err.Raise(Err.Number, Err.Source, Err.Description)
			GetDataView = Nothing
		End Try
	End Function

#End Region

#Region "=====         Log Error subroutine ==========================>"

	''' <summary>
	''' Appends to LogFile.txt in the current working directory and creates the file if it does
	''' not exist; a failure to write propagates to the caller.
	''' </summary>
	Public Sub LogError(ByVal Number As String, ByVal Source As String, ByVal Description As String, ByVal Routine As String)
		Dim MessageText As String
		Dim objFile As TextWriter

		' Each entry starts with a separator line, and the fields on each line are
		' tab-separated.
		MessageText = "-------------------------------------------------------------" & vbCrLf _
			& "Error Logged at: " & Microsoft.VisualBasic.Now & Chr(9) & "Routine: " & Routine _
			& vbCrLf & "Error #: " & Number _
			& Chr(9) & "Source: " & Source _
			& Chr(9) & "Description: " & Description & vbCrLf
		objFile = File.AppendText("LogFile.txt")
		objFile.Write(MessageText)
		objFile.Close()

	End Sub

#End Region
End Class
