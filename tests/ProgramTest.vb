''' <summary>
''' Base of the tests: the program's code runs as if started from the test's folder, and each
''' test leaves no form open behind it.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    <Runtime.InteropServices.DllImport("__Internal")>
    Private Shared Function mono_runtime_set_main_args(ByVal argc As Integer, ByVal argv As String()) As Integer
    End Function

    Protected Sub New()
        ' Application.StartupPath comes from the process's first argument, which is the test host.
        mono_runtime_set_main_args(1, {IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "BulkSMSSender.exe")})
    End Sub

    ''' <summary>Reads the program's database directly, with SQLite's own SQL.</summary>
    Protected Shared Function Query(ByVal sql As String) As DataTable
        Dim table As New DataTable
        Using connection As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & IO.Path.Combine(Application.StartupPath, "BulkSMS.mdb"))
            Call New Mono.Data.Sqlite.SqliteDataAdapter(sql, connection).Fill(table)
        End Using
        Return table
    End Function

    Protected Shared Sub ClearTables()
        For Each table In {"AddressBook", "GroupMaster", "GroupDetail", "CategoryMaster", "TemplateMast", "Outbox", "Signature"}
            SaveQuery("DELETE FROM " & table)
        Next
    End Sub

    ''' <summary>frmMain as the program opens it behind the licence.</summary>
    Protected Shared Function OpenMain() As frmMain
        Dim main = MyProject.Forms.frmMain
        main.Show()
        Return main
    End Function

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
            frm.Dispose()
        Next
    End Sub

End Class
