Imports PROJECT.Profile

Module MdlSettings

    ' The screen now open in frmMain, by its name without "frm" (see disposeall).
    Public Actfrm As String

    ' Hand-over between the screens: the numbers for frmSendSMS, the message for frmTemplate and
    ' the screen that opened frmTemplate or frmSearch.
    Public strMobNo As String
    Public strSaveasTemp As String
    Public strPreForm As String

    ' The ID of the contact or group being edited (0 for none) and "ADD" or "EDIT".
    Public EditNewContact As Integer
    Public AddMode As String

    ' True when the Address Book comes back from frmGroup and shows the groups.
    Public AddressBook As Boolean

    ' The gateway account and the bunch size, read from Profile.xml by ReadConfig.
    Public UserId As String
    Public Password As String
    Public SenderId As String
    Public NOOFTHREAD As Integer

    ' The program's database, a data file beside the program.
    Public ReadOnly strConnection As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.Combine(Application.StartupPath, "BulkSMS.mdb")
    Public cn As New OleDb.OleDbConnection(strConnection)

    ' Runs one statement on cn; its errors reach the caller.
    Public Sub SaveQuery(ByVal strQuery As String)
        Dim cmd As New OleDb.OleDbCommand(strQuery, cn)
        If cn.State = ConnectionState.Closed Then cn.Open()
        Try
            cmd.ExecuteNonQuery()
        Finally
            cn.Close()
        End Try
    End Sub

    ' The Excel workbook or CSV file being imported.
    Public cn1 As OleDb.OleDbConnection

    ''' <summary>
    ''' Opens cn1 on the workbook (strType "Excel") or on the CSV file's folder ("CSV").
    ''' </summary>
    Public Function DBConnect(ByVal strPath As String, ByVal strType As String) As Boolean
        Try
            If strType = "Excel" Then
                cn1 = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & strPath & ";Extended Properties=""Excel 8.0;HDR=Yes""")
            Else
                cn1 = New OleDb.OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & IO.Path.GetDirectoryName(strPath) & ";Extended Properties=""text;HDR=Yes;FMT=Delimited""")
            End If
            cn1.Open()
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Bulk SMS Sender", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    Private ReadOnly Property ProfilePath() As String
        Get
            Return IO.Path.Combine(Application.StartupPath, "Profile.xml")
        End Get
    End Property

    Public Sub ReadConfig()
        Dim pro As New Xml(ProfilePath)
        UserId = pro.GetValue("DalbeLixSettings", "USERID")
        Password = pro.GetValue("DalbeLixSettings", "PASSWORD")
        SenderId = pro.GetValue("DalbeLixSettings", "SENDERID")
        NOOFTHREAD = Val(pro.GetValue("DalbeLixSettings", "NOOFTHREAD"))
    End Sub

    ''' <summary>
    ''' Encrypts the text in place; a second call gives the text back.
    ''' </summary>
    Public Sub SimpleCrypt(ByRef Text As String)
        Dim strTemp As String = ""
        For i As Integer = 1 To Len(Text)
            strTemp &= ChrW(AscW(Mid(Text, i, 1)) Xor 170)
        Next
        Text = strTemp
    End Sub

    Public Sub saveUpdateKey(ByVal strKey As String)
        Dim pro As New Xml(ProfilePath)
        pro.SetValue("DalbeLixSettings", "LICENCEKEY", strKey)
    End Sub

    Public Function GetUpdateKey() As String
        Dim pro As New Xml(ProfilePath)
        Return pro.GetValue("DalbeLixSettings", "LICENCEKEY")
    End Function

    ' Places a child screen at the top-left of frmMain's client area.
    Public Sub FrmSettings(ByVal frm As Form)
        frm.Location = New Point(0, 0)
    End Sub

    ' Disposes every open screen of frmMain but the one named (without "frm"); a form that is
    ' created but not shown yet is left alone.
    Public Sub disposeall(ByVal strName As String)
        For Each frm As Form In frmMain.MdiChildren
            If frm.Visible AndAlso frm.Name <> "frm" & strName Then
                frm.Dispose()
            End If
        Next
    End Sub

    Public Sub WriteErrorLog(ByVal dtTime As Date, ByVal strMessage As String)
        Try
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "ErrorLog.txt"), dtTime & " " & strMessage & vbCrLf)
        Catch ex As Exception
        End Try
    End Sub

End Module
