Imports System.Data.SqlClient


''' <summary>
''' Each call runs Connect to open the connection and closes it again when done.
''' </summary>
Public Class DatabaseHelper

    Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
    Dim mCon As New System.Data.SqlClient.SqlConnection

    Public gstrNameKarbar As String

    Private Sub Connect()

        Dim mCmd As New SqlClient.SqlCommand

        Dim mDa As New System.Data.SqlClient.SqlDataAdapter
TryAgain:
10:     Try
            ' ConnectionString cannot be changed while the connection is open, so an open
            ' connection is closed first.
            If mCon.State = ConnectionState.Open Then mCon.Close()
            mCon.ConnectionString = My.Settings.Connection
            mCon.Open()
            mCmd.Connection = mCon
            MdtAp.SelectCommand = mCmd

            Main_Renamed.lblConnect.BackColor = Color.Green
        Catch ex As Exception
            Main_Renamed.lblConnect.BackColor = Color.Red

            ' Loops until Open succeeds, so Connect only returns with an open connection and a
            ' green mark.
            GoTo TryAgain
        End Try

    End Sub


    Public Function QueryTable(ByVal strSql) As DataTable

        ' Any error below jumps back to reconnect and rerun the whole query.
        On Error GoTo TryAgain
        Dim DTTemp As New DataTable
TryAgain:
10:     Connect()
        If mCon.State = ConnectionState.Closed Then
            Return Nothing
        End If
        MdtAp.SelectCommand.CommandText = strSql
        MdtAp.SelectCommand.ExecuteNonQuery()
        MdtAp.Fill(DTTemp)
        mCon.Close()
        Return DTTemp

    End Function

    Public Sub ExecuteCommand(ByVal strSql, Optional ByVal ID = Nothing)

        On Error GoTo TryAgain

        Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
        Dim mCmd As New SqlClient.SqlCommand
        ' A value for @ID in strSql, sent as a parameter.
        If ID IsNot Nothing Then mCmd.Parameters.AddWithValue("@ID", ID)

TryAgain:

10:     Connect()
        ' Connect binds the field adapter's command; this local command must be bound to the
        ' reopened connection too.
        mCmd.Connection = mCon
        MdtAp.SelectCommand = mCmd
        MdtAp.SelectCommand.CommandText = strSql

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

    Private Sub Connect()

        Dim mCmd As New SqlClient.SqlCommand

        Dim mDa As New System.Data.SqlClient.SqlDataAdapter
TryAgain:
10:     Try
            If mCon.State = ConnectionState.Open Then mCon.Close()

            mCon.ConnectionString = My.Settings.Connection
            mCon.Open()
            mCmd.Connection = mCon

            MdtAp.SelectCommand = mCmd


            Main_Renamed.lblConnect.BackColor = Color.Green
        Catch ex As Exception
            Main_Renamed.lblConnect.BackColor = Color.Red

            GoTo TryAgain
        End Try

    End Sub

    Public Function QueryTable(ByVal strSql) As DataTable

        On Error GoTo TryAgain
        Dim DTTemp As New DataTable
TryAgain:
10:     Connect()

        MdtAp.SelectCommand.CommandText = strSql
        MdtAp.SelectCommand.ExecuteNonQuery()


        MdtAp.Fill(DTTemp)


        mCon.Close()
        Return DTTemp

    End Function

    Public Sub ExecuteCommand(ByVal strSql)
        ' Errors are skipped statement by statement, so Close still runs and nothing reaches the
        ' caller.
        On Error Resume Next

        Dim MdtAp As New System.Data.SqlClient.SqlDataAdapter
        Dim mCmd As New SqlClient.SqlCommand

        Connect()
        mCmd.Connection = mCon
        MdtAp.SelectCommand = mCmd
        MdtAp.SelectCommand.CommandText = strSql
        MdtAp.SelectCommand.ExecuteNonQuery()
        mCon.Close()

    End Sub

End Class
