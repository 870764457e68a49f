''' <summary>
''' Loads the rows returned by the stored procedure dbo.sp_scan_korrektur into the "Daten" table of
''' dsDaten, and writes changes in dsdatenblacklist back through dadatenblacklist. Get_Data opens
''' and closes its own connection from the global sConnectionstring, so DB_Connection must have set
''' that first. The two update methods need dadatenblacklist assigned and dsdatenblacklist filled
''' beforehand, and all three methods show errors in a message box instead of raising them.
''' </summary>
Public Class DB

    Public dsDaten As New DataSet
    Public dsdaten1 As New DataSet
    Public dsdatenblacklist As New DataSet
    Public dadaten As System.Data.SqlClient.SqlDataAdapter
    Public dadatenblacklist As System.Data.SqlClient.SqlDataAdapter

    Dim sql As String

    Public Function Get_Data(ByVal user As String) As Boolean

        Dim cn As New SqlClient.SqlConnection(sConnectionstring)
        Dim cm As New SqlClient.SqlCommand

        Dim bOK As Boolean = False

        Dim da As New SqlClient.SqlDataAdapter(cm)

        cm.CommandText = "dbo.sp_scan_korrektur"
        cm.CommandType = CommandType.StoredProcedure
        cm.Connection = cn

        Try
            With cm.Parameters
                ' @fnkt is always sent as 1, so only @user varies between calls.
                .Add(New SqlClient.SqlParameter("@fnkt", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, 1))
                .Add(New SqlClient.SqlParameter("@user", SqlDbType.VarChar, 255, ParameterDirection.Input, True, 10, 0, "", DataRowVersion.Proposed, user))
            End With

            ' A failed open is ignored here; Fill then opens the closed connection itself, and any
            ' error reaches the outer handler.
            Try
                cm.Connection.Open()
            Catch ex As Exception

            End Try

            da.Fill(dsDaten, "Daten")
            bOK = True

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            cm.Connection.Close()
            cm.Dispose()
        End Try

        Return bOK
    End Function

    Public Sub Update_Daten()

        Try
            Dim cb As New System.Data.SqlClient.SqlCommandBuilder(dadatenblacklist)
            dadatenblacklist.Update(dsdatenblacklist, dsdatenblacklist.Tables(0).TableName)
        Catch ex As Exception
            MsgBox("Felher: " & ex.Message)
        End Try

    End Sub

    Public Sub Update_Daten1()
        Dim myData As New DataTable
        ' Replaces the table with a copy before updating; Copy keeps each row's state, so pending
        ' changes are still sent.
        myData = dsdatenblacklist.Tables(0).Copy
        dsdatenblacklist.Tables.Clear()
        dsdatenblacklist.Tables.Add(myData.Copy)
        Try
            Dim cb As New System.Data.SqlClient.SqlCommandBuilder(dadatenblacklist)
            dadatenblacklist.Update(dsdatenblacklist, dsdatenblacklist.Tables(0).TableName)
        Catch ex As Exception
            MsgBox("Felher: " & ex.Message)
        End Try

    End Sub


End Class
