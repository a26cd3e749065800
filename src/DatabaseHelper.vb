' Runs SQL text against SQL Server through two helper classes. Before each call, Connect opens a
' new connection from the Connection setting and makes up to three attempts, colouring
' Main.lblConnect green or red. Each call then runs the SQL and closes the connection.
' DatabaseHelper re-runs a call on any error and returns Nothing when no connection opens.
' RetryingDatabaseHelper returns an empty table instead and lets command errors reach the caller.
Imports System.Data.SqlClient


Public Class DatabaseHelper

    ''' <summary>
    ''' Connect gives this shared adapter a new SelectCommand bound to the open connection;
    ''' QueryTable runs its SQL through that command.
    ''' </summary>
    Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' Each call reopens this one connection through Connect and closes it before returning.
    ''' </summary>
    Dim mCon As New System.Data.SqlClient.SqlConnection

    Public gstrNameKarbar As String

    Private Sub Connect()

        Dim mCmd As New SqlClient.SqlCommand

        Dim intTry As Integer
TryAgain:
        Try
            ' Closing first makes every call open a new connection, even if an earlier call left
            ' this one open.
            If mCon.State = ConnectionState.Open Then mCon.Close()
            mCon.ConnectionString = My.Settings.Connection
            mCon.Open()
            mCmd.Connection = mCon
            MdtAp.SelectCommand = mCmd

            Main.lblConnect.BackColor = Color.Green
        Catch ex As Exception
            Main.lblConnect.BackColor = Color.Red

            ' Tries three times, half a second apart; then returns with the connection closed and
            ' a red mark.
            intTry = intTry + 1
            If intTry < 3 Then
                System.Threading.Thread.Sleep(500)
                GoTo TryAgain
            End If
        End Try

    End Sub


    ''' <summary>
    ''' Any error jumps back to TryAgain, which reconnects and runs strSql again from the start.
    ''' </summary>
    Public Function QueryTable(ByVal strSql) As DataTable

        On Error GoTo TryAgain
        Dim DTTemp As New DataTable
TryAgain:
        Connect()
        ' Nothing comes back after three failed attempts, so callers must check before reading the
        ' table.
        If mCon.State = ConnectionState.Closed Then
            Return Nothing
        End If
        MdtAp.SelectCommand.CommandText = strSql
        MdtAp.SelectCommand.ExecuteNonQuery()
        MdtAp.Fill(DTTemp)
        mCon.Close()
        Return DTTemp

    End Function

    ''' <summary>
    ''' Runs strSql for its effect; any error reconnects and runs it again.
    ''' </summary>
    Public Sub ExecuteCommand(ByVal strSql, Optional ByVal ID = Nothing)

        On Error GoTo TryAgain

        ' This local adapter hides the field, so the shared adapter's command is left as Connect
        ' set it.
        Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
        Dim mCmd As New SqlClient.SqlCommand
        ' A value for @ID in strSql, sent as a parameter.
        If ID IsNot Nothing Then mCmd.Parameters.AddWithValue("@ID", ID)

TryAgain:

        Connect()
        mCmd.Connection = mCon
        MdtAp.SelectCommand = mCmd
        MdtAp.SelectCommand.CommandText = strSql

        ' Each pass makes Connect's three attempts, and the jump repeats until a connection opens.
        If mCon.State = ConnectionState.Closed Then
            GoTo TryAgain
        End If

        MdtAp.SelectCommand.ExecuteNonQuery()
        mCon.Close()

    End Sub

End Class

Public Class RetryingDatabaseHelper

    Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
    Dim mCon As New System.Data.SqlClient.SqlConnection

    Public gstrNameKarbar As String

    ''' <summary>
    ''' Same three-attempt connect as DatabaseHelper.Connect.
    ''' </summary>
    Private Sub Connect()

        Dim mCmd As New SqlClient.SqlCommand

        Dim intTry As Integer
TryAgain:
        Try
            If mCon.State = ConnectionState.Open Then mCon.Close()

            mCon.ConnectionString = My.Settings.Connection
            mCon.Open()
            mCmd.Connection = mCon

            MdtAp.SelectCommand = mCmd


            Main.lblConnect.BackColor = Color.Green
        Catch ex As Exception
            Main.lblConnect.BackColor = Color.Red

            intTry = intTry + 1
            If intTry < 3 Then
                System.Threading.Thread.Sleep(500)
                GoTo TryAgain
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Any error jumps back to TryAgain, which reconnects and runs strSql again.
    ''' </summary>
    Public Function QueryTable(ByVal strSql) As DataTable

        On Error GoTo TryAgain
        Dim DTTemp As New DataTable
TryAgain:
        Connect()
        ' While the database does not answer, the table comes back empty.
        If mCon.State = ConnectionState.Closed Then Return DTTemp

        MdtAp.SelectCommand.CommandText = strSql
        MdtAp.SelectCommand.ExecuteNonQuery()


        MdtAp.Fill(DTTemp)


        mCon.Close()
        Return DTTemp

    End Function

    Public Sub ExecuteCommand(ByVal strSql)
        ' An error of the command reaches the caller once the connection is closed.
        Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
        Dim mCmd As New SqlClient.SqlCommand

        ' If Connect gave up, the connection is closed, so ExecuteNonQuery throws and the error is
        ' not retried.
        Connect()
        mCmd.Connection = mCon
        MdtAp.SelectCommand = mCmd
        MdtAp.SelectCommand.CommandText = strSql
        Try
            MdtAp.SelectCommand.ExecuteNonQuery()
        Finally
            mCon.Close()
        End Try

    End Sub

End Class
