Imports System.Data.SqlClient

Namespace DataAccessLayer
''' <summary>
''' SQL Server access for the dialogs: data sets filled and saved back, commands run, and
''' whether a database exists.
''' </summary>
Public Class DataAccess
    ''' <summary>
    ''' Fills one table for each of the first n queries (from index 1), named as in the table
    ''' names. The database name is part of the connection string.
    ''' </summary>
    Public Function XMLDataSetLok(ByVal n As Integer, ByVal upiti() As String, ByVal tablice() As String, ByVal imeBaze As String, ByVal connStr As String) As DataSet
        Dim ds As New DataSet
        Using conn As New SqlConnection(connStr)
            For i = 1 To n
                Using da As New SqlDataAdapter(upiti(i), conn)
                    da.Fill(ds, tablice(i))
                End Using
            Next
        End Using
        Return ds
    End Function

    ''' <summary>
    ''' Writes the changes of one table of the data set back through the query it was read with.
    ''' </summary>
    Public Sub UpdateDstLok(ByVal upit As String, ByVal imeBaze As String, ByVal tablica As String, ByVal ds As DataSet, ByVal connStr As String)
        Using conn As New SqlConnection(connStr), da As New SqlDataAdapter(upit, conn), cb As New SqlCommandBuilder(da)
            da.Update(ds, tablica)
        End Using
    End Sub

    ''' <summary>
    ''' Runs a command; 5 when it ran, 0 when it failed.
    ''' </summary>
    Public Function obaviSQLkomanduLok(ByVal komanda As String, ByVal connStr As String) As Integer
        Try
            Using conn As New SqlConnection(connStr), cmd As New SqlCommand(komanda, conn)
                cmd.CommandTimeout = 0
                conn.Open()
                cmd.ExecuteNonQuery()
            End Using
            Return 5
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' 0 when the server could not be asked, 1 when the database is absent, 2 when it exists.
    ''' </summary>
    Public Function BazaPostojiLok(ByVal imeBaze As String, ByVal connStr As String) As Integer
        Try
            Using conn As New SqlConnection(connStr), cmd As New SqlCommand("SELECT COUNT(*) FROM master..sysdatabases WHERE name = @ImeBaze", conn)
                cmd.Parameters.AddWithValue("@ImeBaze", imeBaze)
                conn.Open()
                Return If(CInt(cmd.ExecuteScalar()) > 0, 2, 1)
            End Using
        Catch ex As Exception
            Return 0
        End Try
    End Function
End Class
End Namespace
