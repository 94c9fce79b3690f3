''' <summary>
''' Edits the SMS gateway settings (user id, password, sender id, a numeric "Bunch of SMS" value)
''' and a message signature. Load copies the shared SenderId, UserId, Password and NOOFTHREAD values
''' into the text boxes and reads the signature through the shared connection cn. Save runs
''' Validation, writes the four values into Profile.xml under the DalbeLixSettings section, updates
''' or inserts the signature row, and then calls ReadConfig. Test URL runs the same Validation, asks
''' for a mobile number and sends one test message through the gateway. The signature box's
''' MaxLength grows by one for each carriage return, so line breaks do not use up its 100-character
''' allowance.
''' </summary>
Public Class frmConfiguration

    Private Sub frmConfiguration_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' FrmSettings is applied again each time the form regains focus, as well as once in Load.
        FrmSettings(Me)
    End Sub

    Private Sub frmConfiguration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            FrmSettings(Me)
            txtSenderId.Text = SenderId
            txtUserId.Text = UserId
            txtPassword.Text = Password
            txtSMS.Text = NOOFTHREAD
            FillSignature()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Only the first column of the first row is shown. An empty table leaves the text box
    ''' unchanged.
    ''' </summary>
    Private Sub FillSignature()
        Try
            Dim oda As New OleDb.OleDbDataAdapter("Select * from signature", cn)
            Dim ds As New DataSet
            oda.Fill(ds)
            If ds.Tables(0).Rows.Count > 0 Then
                txtSignature.Text = ds.Tables(0).Rows(0).Item(0).ToString
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try

            ' Validation shows its own message before returning False, so a failed check writes
            ' nothing and shows no further message.
            If Validation() = True Then
                Dim oXML As New PROJECT.Profile.Xml(Application.StartupPath & "\Profile.xml")
                oXML.SetValue("DalbeLixSettings", "USERID", txtUserId.Text.Trim)
                oXML.SetValue("DalbeLixSettings", "PASSWORD", txtPassword.Text.Trim)
                oXML.SetValue("DalbeLixSettings", "SENDERID", txtSenderId.Text.Trim)
                oXML.SetValue("DalbeLixSettings", "NOOFTHREAD", txtSMS.Text.Trim)

                ' The row count decides between Update and Insert. The Update has no WHERE clause,
                ' so it sets every row of Signature to the new text.
                Dim oda As New OleDb.OleDbDataAdapter("select * from Signature", cn)
                Dim ds As New DataSet
                oda.Fill(ds)
                If ds.Tables(0).Rows.Count > 0 Then
                    ' Single quotes are doubled so the text fits inside the SQL string literal;
                    ' "it's" is sent as "it''s".
                    SaveQuery("Update Signature set signature='" & Trim(txtSignature.Text.Replace("'", "''")) & "'")
                Else
                    SaveQuery("Insert into Signature (signature) values ('" & Trim(txtSignature.Text.Replace("'", "''")) & "')")
                End If
                ' ReadConfig and the success message run only after the XML writes and the
                ' database write have all succeeded. An exception in any of them goes to the Catch
                ' instead.
                ReadConfig()
                MessageBox.Show("Configuration Settings Saved Successfully", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseEnter
        ToolTip1.SetToolTip(Me.btnSave, "Save Configuration")
    End Sub

    Private Sub txtSignature_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtSignature.KeyDown
        ' And binds looser than =, so this reads as Control And (KeyCode = A): Ctrl+A selects all
        ' the text.
        If (e.Control And e.KeyCode = Keys.A) Then
            txtSignature.SelectAll()
        End If
        ' CRLF is folded to one character before measuring. TextChanged later recomputes MaxLength
        ' from scratch, so this increment holds only until the next text change.
        If Len(Replace(txtSignature.Text, vbCrLf, vbLf)) <= 99 Then
            txtSignature.MaxLength = txtSignature.MaxLength + 1
        End If
    End Sub

    Private Sub txtSignature_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSignature.TextChanged
        ' Will check with Vbcrlf items and after enter key hit will increase the maxlength else the maxlength will remain same
        Dim lstLoc As Int16
        Dim lstPos As Int16
        Dim lstText As String
        lstLoc = 0
        lstText = Me.txtSignature.Text
        ' Counts carriage returns by cutting the text just after each one found. For "a" CR "b" CR
        ' "c", the loop finds CRs at 2 and 2 again, leaving "c" with a count of 2, so MaxLength
        ' becomes 102.
        While lstText <> ""
            lstPos = InStr(lstText, vbCr)
            If lstPos > 0 Then
                lstLoc = lstLoc + 1
                lstText = Mid(lstText, lstPos + 1, Len(lstText))
            Else
                lstText = ""
            End If
        End While
        Me.txtSignature.MaxLength = 100 + lstLoc
    End Sub
    ''' <summary>
    ''' The result is False only when CInt throws, as for "abc" or a value beyond Integer range.
    ''' Empty input and "0" both reach the final Return True.
    ''' </summary>
    Private Function ValidNo(ByVal strMob As String) As Boolean
        Try
            If strMob <> "" Then
                If CInt(strMob) <> 0 Then
                    Return True
                End If
            End If
            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Only warns; focus still moves on. The blocking checks are in Validation.
    ''' </summary>
    Private Sub txtSMS_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSMS.Validated
        Try
            If ValidNo(txtSMS.Text.Trim) = False Then
                MessageBox.Show("Enter numeric value for Bunch of SMS Setting", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Has no Try of its own, so a CInt failure below propagates to the Catch in the button handler
    ''' that called it.
    ''' </summary>
    Private Function Validation() As Boolean
        If txtUserId.Text.Trim = "" Then
            MessageBox.Show("Enter UserID", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If txtPassword.Text.Trim = "" Then
            MessageBox.Show("Enter Password", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        If txtSenderId.Text.Trim = "" Then
            MessageBox.Show("Enter SenderId", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If

        If txtSMS.Text.Trim = "" Then
            MessageBox.Show("Enter Bunch of SMS value", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' Rejecting ".", "+" and "-" means "12.5" and "-3" fail here, before CInt could round or
        ' accept them.
        If txtSMS.Text.Trim.Contains(".") Or txtSMS.Text.Trim.Contains("+") Or txtSMS.Text.Trim.Contains("-") Then
            MessageBox.Show("Enter proper value in Bunch of SMS value", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        ' The test is strictly greater than, so 500 itself passes. Text that is still non-numeric,
        ' such as "abc", makes CInt throw.
        If CInt(txtSMS.Text.Trim) > 500 Then
            MessageBox.Show("Enter less than 500 in Bunch of SMS value", "Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False
        End If
        Return True
    End Function
    Private Sub btnTestUrl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestUrl.Click
        Try
            If Validation() = True Then


                ' The dialog position is the working-area size minus fixed offsets, halved. On a
                ' 1920x1040 working area that gives (1920-358)/2 = 781 and (1040-150)/2 = 445.
                Dim workingArea As Point = New Point(Screen.PrimaryScreen.WorkingArea.Width, Screen.PrimaryScreen.WorkingArea.Height)
                ' Cancel returns an empty string, which ValidateMNo rejects with "Please Enter
                ' Mobile Number".
                Dim UserIn As String = InputBox("Please enter 10 digits Mobile No", "Bulk SMS Sender", "", CInt((workingArea.X - 358) / 2), CInt((workingArea.Y - 150) / 2))

                If ValidateMNo(UserIn) = True Then

                    Dim url As String
                    url = "http://www.smsgateway.example/gateway/sendsms.php?userid=#USERID#&password=#PASSWORD#&sender=#SENDER#&mobileno=#MOBILENO#&msg=#MSG#"

                    ' Credentials, sender and number are percent-escaped before being put into the
                    ' query string. The fixed message text is inserted as is.
                    url = Replace(url, "#USERID#", Uri.EscapeDataString(txtUserId.Text.Trim))
                    url = Replace(url, "#PASSWORD#", Uri.EscapeDataString(txtPassword.Text.Trim))
                    url = Replace(url, "#SENDER#", Uri.EscapeDataString(txtSenderId.Text.Trim))
                    url = Replace(url, "#MOBILENO#", Uri.EscapeDataString(UserIn.Trim))
                    url = Replace(url, "#MSG#", "Test Message from Bulk SMS Sender")
                    Dim myWebRequest As Net.WebRequest = Net.WebRequest.Create(url)
                    ' A non-success HTTP status raises a WebException here, which the Catch below
                    ' reports and logs.
                    Dim myWebResponse As Net.HttpWebResponse = myWebRequest.GetResponse()
                    Dim myRes As IO.StreamReader = New IO.StreamReader(myWebResponse.GetResponseStream)
                    Dim myStr As String
                    myStr = myRes.ReadToEnd
                    myRes.Close()
                    ' Success is detected by a case-insensitive search of the body for
                    ' "OK#SUCCESS". Any other body is shown to the user unchanged.
                    If myStr.ToUpper.Contains("OK#SUCCESS") Then
                        MessageBox.Show("Test URL Successed", "Test URL", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(myStr, "Test URL", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If

            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("Test URL:" & ex.Message, "Test URL", MessageBoxButtons.OK, MessageBoxIcon.Error)
            WriteErrorLog(Now, "Test URL: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Each failing branch shows its own message before returning False, so callers only need to
    ''' act on True.
    ''' </summary>
    Private Function ValidateMNo(ByVal No As String) As Boolean
        If Not No = "" Then

            ' Substring(1) skips the first character, so a "+" is tolerated only in the leading
            ' position. For example, "9+12" is rejected here. A one-character input yields an
            ' empty substring and goes on to IsNumeric.
            If Not No.Substring(1).Contains("+") Then


                If Not (IsNumeric(No)) Then
                    MessageBox.Show("Please Enter Valid Mobile Number", "Test URL", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Return False
                End If

            Else
                MessageBox.Show("Please Enter Valid Mobile Number", "Test URL", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Return False

            End If
        Else
            MessageBox.Show("Please Enter Mobile Number", "Test URL", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return False

        End If
        Return True
    End Function

End Class
