Imports System.Data.SqlClient

Public Class dbConnection
    Public cmd As New SqlCommand
    ''' <summary>
    ''' With pooling off, Close ends the server session rather than returning it to a pool.
    ''' </summary>
    Public con As New SqlConnection("Data Source=.;Initial Catalog=Medical;Integrated Security=true;pooling=false")

    Public Function opencon() As Boolean
        Try
            ' The command is bound to the connection only when this call opens it.
            If con.State = ConnectionState.Closed Then
                con.Open()
                cmd.Connection = con
            End If
            opencon = True
        Catch ex As Exception
            opencon = False

        End Try
    End Function

    Public Function closecon() As Boolean
        Try

            ' Only an open connection is closed; any other state still returns True.
            If con.State = ConnectionState.Open Then
                con.Close()
            End If
            closecon = True
        Catch ex As Exception
            closecon = False

        End Try
    End Function

End Class
