' Shows message counts on the home form. On load and on every timer tick it queries the Outbox
' table over the shared connection cn and writes the pending and sent totals to labels. Reset
' marks every Outbox row as reset, which takes those rows out of the sent count.
Imports System.Data.OleDb
Public Class frmHome

    Private Sub frmHome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            Call FrmSettings(Me)
            Timer1.Enabled = True
            ' Runs one tick at once so the counts appear without waiting a full timer interval;
            ' the tick stops and restarts the timer itself.
            Call Timer1_Tick(sender, e)

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
        End Try


    End Sub
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Try
            ' The timer waits while a count's error box is open, so a failing query shows one box
            ' at a time.
            Timer1.Stop()
            ' Each count method catches its own errors, so Start is still reached when a query
            ' fails.
            Call GetOutboxCount()
            Call GetSentboxCount()
            Timer1.Start()

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Home", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click
        ' Flags every Outbox row at once; the sent count skips rows with IsReset set, so its label
        ' is refreshed straight away.
        SaveQuery("Update Outbox set IsReSet=1")
        Call GetSentboxCount()
    End Sub
    Private Sub GetAddressBookCount()
        Try
            Dim da As New OleDb.OleDbDataAdapter("SELECT count(*) FROM AddressBook where IsDeleted = 0 ", cn)
            Dim ds As New DataSet
            da.Fill(ds)
            lblSentBox.Text = ds.Tables(0).Rows(0).Item(0)


        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Home", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GetOutboxCount()
        Try
            ' Pending messages are undeleted rows whose Status is still 0.
            Dim da As New OleDb.OleDbDataAdapter("SELECT count(*) FROM Outbox where IsDeleted = 0 and Status=0", cn)
            Dim ds As New DataSet
            da.Fill(ds)

            lblOutBox.Text = ds.Tables(0).Rows(0).Item(0)

        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Home", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GetSentboxCount()
        Try
            ' Sent rows are counted until a reset flags them; this query does not filter out
            ' deleted rows.
            Dim da As New OleDb.OleDbDataAdapter("SELECT count(*) FROM Outbox where Status=True And IsReset = 0", cn)
            Dim ds As New DataSet
            da.Fill(ds)
            lblSentBox.Text = ds.Tables(0).Rows(0).Item(0)


        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Home", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
End Class
