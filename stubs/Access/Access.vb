' Stand-in for Microsoft Access 2010 (its interop assembly Microsoft.Office.Interop.Access and
' Microsoft.Office.Core). Not Access: only the members AKsxt calls, with the same full type names.
' An "Access database file" here is an SQLite file.
Imports System.IO
Imports Mono.Data.Sqlite

Namespace Microsoft.Office.Interop.Access

    Public Enum AcQuitOption
        acQuitPrompt = 0
        acQuitSaveAll = 1
        acQuitSaveNone = 2
    End Enum

    Public Class Application
        Public Property Visible As Boolean
        Public Property AutomationSecurity As Microsoft.Office.Core.MsoAutomationSecurity
        Public Property CurrentDatabase As String

        Public ReadOnly Property Version As String
            Get
                Return "14.0"
            End Get
        End Property

        ''' <summary>
        ''' Exclusive and bstrPassword are ignored and the file is closed at once; Access keeps it
        ''' open and uses the password.
        ''' </summary>
        Public Sub OpenCurrentDatabase(ByVal filepath As String, Optional ByVal Exclusive As Boolean = False, Optional ByVal bstrPassword As String = "")
            Dao.Database.Open(filepath).Close()
            CurrentDatabase = filepath
        End Sub

        ''' <summary>
        ''' Option1 is ignored; Access itself quits, saving as it says.
        ''' </summary>
        Public Sub Quit(Optional ByVal Option1 As AcQuitOption = AcQuitOption.acQuitSaveAll)
            CurrentDatabase = Nothing
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Interop.Access.Dao

    Public Class DBEngine
        Public Function OpenDatabase(ByVal Name As String, Optional ByVal Options As Object = Nothing, Optional ByVal [ReadOnly] As Object = Nothing, Optional ByVal Connect As Object = Nothing) As Database
            Return Database.Open(Name)
        End Function
    End Class

    Public Class Database
        Private Conn As SqliteConnection

        Friend Shared Function Open(ByVal Name As String) As Database
            If Not File.Exists(Name) Then Throw New FileNotFoundException("Microsoft Access 找不到数据库 " & Name, Name)
            Dim db As New Database
            ' Access takes Windows paths; SQLite opens the file by its path on this machine.
            db.Conn = New SqliteConnection("Data Source=" & Name.Replace("\", Path.DirectorySeparatorChar) & ";FailIfMissing=True")
            db.Conn.Open()
            Try
                ' An SQLite file answers this; any other file throws "file is not a database".
                db.OpenRecordset("select count(*) from sqlite_master").Close()
            Catch
                db.Close()
                Throw
            End Try
            Return db
        End Function

        ''' <summary>
        ''' Type, Options and LockEdit are ignored and Name runs only as SQL; DAO also takes a table
        ''' or query name.
        ''' </summary>
        Public Function OpenRecordset(ByVal Name As String, Optional ByVal Type As Object = Nothing, Optional ByVal Options As Object = Nothing, Optional ByVal LockEdit As Object = Nothing) As Recordset
            Dim cmd As New SqliteCommand(Name, Conn)
            Return New Recordset(cmd.ExecuteReader())
        End Function

        Public Sub Close()
            Conn.Close()
        End Sub
    End Class

    Public Class Recordset
        Private Reader As SqliteDataReader
        Private AtEnd As Boolean

        Friend Sub New(ByVal rd As SqliteDataReader)
            Reader = rd
            AtEnd = Not rd.Read()
        End Sub

        Public ReadOnly Property EOF As Boolean
            Get
                Return AtEnd
            End Get
        End Property

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

End Namespace

Namespace Microsoft.Office.Core
    Public Enum MsoAutomationSecurity
        msoAutomationSecurityLow = 1
        msoAutomationSecurityByUI = 2
        msoAutomationSecurityForceDisable = 3
    End Enum
End Namespace
