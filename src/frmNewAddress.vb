' Provides a form for adding a new contact or editing an existing one in the AddressBook table
' through the shared OleDb connection cn. On load it clears the fields and, in edit mode, fills
' them from the matching row that is not marked deleted. Each text box is checked as focus leaves
' it, and again by Validation before Save. Save builds an INSERT or UPDATE according to the shared
' AddMode flag. Then it resets AddMode and EditNewContact, returns to whichever form opened this
' one (chosen by Actfrm), and disposes itself.
Imports System.Data.OleDb

Public Class frmNewAddress
    Private Sub frmNewAddress_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs each time the form becomes active, not only on first load, so settings are
        ' reapplied and the cursor returns to the name box.
        Try
            FrmSettings(Me)
            txtname.Focus()
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub frmNewAddress_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            FrmSettings(Me)
            ' Fields are cleared first, so in add mode the form always starts blank, and in edit
            ' mode any field the row cannot fill stays empty.
            ClearAll()

            If EditNewContact Then
                Call GetContactData()
                Me.Label2.Text = "Edit Contact"
            Else
                Me.Label2.Text = "Add New Contact"
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub GetContactData()
        Try

            ' Rows flagged IsDeleted are excluded, so a deleted contact loads nothing and the
            ' fields stay blank.
            Dim daMatch As New OleDbDataAdapter("SELECT * FROM AddressBook where IsDeleted = 0 AND addressid=" & EditNewContact & "", cn)
            Dim dstMatch As New DataSet
            ' The connection is closed first, and Fill opens a closed connection and closes it
            ' again when done, so cn is left closed afterwards.
            If cn.State = ConnectionState.Open Then cn.Close()
            daMatch.Fill(dstMatch)
            ' Only the first matching row is read, and DBNull columns become empty strings rather
            ' than raising a conversion error.
            If dstMatch.Tables(0).Rows.Count > 0 Then
                txtname.Text = IIf(IsDBNull(dstMatch.Tables(0).Rows(0)("Name")), "", dstMatch.Tables(0).Rows(0)("Name"))
                txtAddress.Text = IIf(IsDBNull(dstMatch.Tables(0).Rows(0)("Address")), "", dstMatch.Tables(0).Rows(0)("Address"))
                txtCity.Text = IIf(IsDBNull(dstMatch.Tables(0).Rows(0)("City")), "", dstMatch.Tables(0).Rows(0)("City"))
                txtMobileNo.Text = IIf(IsDBNull(dstMatch.Tables(0).Rows(0)("MobileNo")), "", dstMatch.Tables(0).Rows(0)("MobileNo"))

            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub ClearAll()
        txtname.Text = ""
        txtAddress.Text = ""
        txtCity.Text = ""
        txtMobileNo.Text = ""
    End Sub


    ''' <summary>
    ''' Set only by TrapTextKey when a letter is seen, and read by ValidText to require at least one
    ''' letter in the name; Save also resets it.
    ''' </summary>
    Dim checkName As Boolean = False
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Try
            strPreForm = "NewContact"
            ' AddMode selects the statement: "ADD" inserts and "EDIT" updates by ADDRESSID. For
            ' any other value nothing is written, but the reset and navigation below still run.
            If AddMode = "ADD" Then
                If Validation() Then

                    ' Each value is trimmed and has its single quotes doubled so it stays inside
                    ' the SQL string literal, for example O'Neil becomes 'O''Neil'.
                    SaveQuery("INSERT INTO AddressBook ([Name],[Address],[City],[MobileNo]) values ('" & Trim(txtname.Text.Replace("'", "''")) & "','" & Trim(txtAddress.Text.Replace("'", "''")) & "','" & Trim(txtCity.Text.Replace("'", "''")) & "','" & Trim(txtMobileNo.Text.Replace("'", "''")) & "')")
                Else
                    ' A failed validation leaves the form open with the user's input intact;
                    ' Validation has already shown the message and moved focus.
                    Exit Sub
                End If

            ElseIf AddMode = "EDIT" Then
                If Validation() Then
                    SaveQuery("UPDATE ADDRESSBOOK SET [NAME]='" & Trim(txtname.Text.Replace("'", "''")) & "',[ADDRESS]='" & Trim(txtAddress.Text.Replace("'", "''")) & "',[CITY]='" & Trim(txtCity.Text.Replace("'", "''")) & "',[MOBILENO]='" & Trim(txtMobileNo.Text.Replace("'", "''")) & "' WHERE ADDRESSID=" & EditNewContact & "")
                Else
                    Exit Sub
                End If

            End If
            checkName = False
            ClearAll()

            AddMode = ""
            EditNewContact = False
            ' Reuses the cancel handler to return to the calling form and dispose this one; shared
            ' state is cleared here as well as there.
            btnCancel_Click(sender, e)
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' Checks run in a fixed order and stop at the first failure, so the user sees one message at a
    ''' time with focus on the field at fault. On an exception the error is logged and shown, and
    ''' the function falls through to return the Boolean default, False.
    ''' </summary>
    Private Function Validation() As Boolean

        Try
            If Trim(txtname.Text) = "" Then
                MessageBox.Show("Please Enter Contact Name", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtname.Focus()
                Return False
            ElseIf (txtname.Text.Contains("_") Or txtname.Text.Contains("%") Or txtname.Text.Contains("[") Or txtname.Text.Contains("]")) Then
                MessageBox.Show("Please Enter valid Contact Name", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtname.Focus()
                Return False
            ElseIf (txtCity.Text.Contains("_") Or txtCity.Text.Contains("%") Or txtCity.Text.Contains("[") Or txtCity.Text.Contains("]")) Then
                MessageBox.Show("Please Enter valid City", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCity.Focus()
                Return False
            ElseIf (txtAddress.Text.Contains("_") Or txtAddress.Text.Contains("%") Or txtAddress.Text.Contains("[") Or txtAddress.Text.Contains("]")) Then
                MessageBox.Show("Please Enter valid Address", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtAddress.Focus()
                Return False
            ElseIf Trim(txtMobileNo.Text) = "" Then
                MessageBox.Show("Please Enter Mobile Number", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMobileNo.Focus()
                Return False
            End If
            ' The duplicate check skips the contact being edited (addressid<>) and deleted rows.
            ' The mobile number is passed as a positional OleDb "?" parameter, trimmed to match
            ' what will be saved.
            Dim daMatch As New OleDbDataAdapter("SELECT * FROM AddressBook where IsDeleted = 0 AND addressid<>" & EditNewContact & " AND MOBILENO=?", cn)
            daMatch.SelectCommand.Parameters.AddWithValue("?", Trim(txtMobileNo.Text))
            Dim dstMatch As New DataSet
            If cn.State = ConnectionState.Open Then cn.Close()
            daMatch.Fill(dstMatch)
            If dstMatch.Tables(0).Rows.Count > 0 Then
                MessageBox.Show("Duplicate Mobile Number should not allowed", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMobileNo.Focus()
                Return False
            End If
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        AddMode = ""
        EditNewContact = False
        ' Actfrm records which form opened this one. Returning to the search form keeps strPreForm
        ' as "NewContact", while returning to the address book clears it.
        If Actfrm = "Search" Then
            strPreForm = "NewContact"
            frmSearch.MdiParent = frmMain
            frmSearch.Show()
        Else
            strPreForm = ""
            frmAddressBook.MdiParent = frmMain
            frmAddressBook.Show()
        End If

        ' Dispose closes and releases this form, so a later visit creates a fresh instance.
        Dispose()
    End Sub

    Private Sub btnSave_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseEnter
        ToolTip1.SetToolTip(btnSave, "Save New Contact")
    End Sub

    Private Sub btnCancel_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.MouseEnter
        ToolTip1.SetToolTip(btnCancel, "Cancel Contact")
    End Sub


    Private Sub txtMobileNo_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtMobileNo.KeyDown
        ' Because = binds tighter than And, each test reads as Ctrl held and that key pressed,
        ' giving select-all, undo and cut shortcuts.
        If e.Control And e.KeyCode = Keys.A Then
            txtMobileNo.SelectAll()
        ElseIf e.Control And e.KeyCode = Keys.Z Then
            txtMobileNo.Undo()
        ElseIf e.Control And e.KeyCode = Keys.X Then
            txtMobileNo.Cut()
        End If
    End Sub

    Private Sub txtMobileNo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMobileNo.KeyPress
        ' Setting Handled to True drops the keystroke, so only characters TrapKey accepts reach
        ' the box.
        e.Handled = TrapKey(Asc(e.KeyChar))
    End Sub
    ''' <summary>
    ''' Empty input passes. Otherwise every character must pass TrapKey, and each comma-separated
    ''' segment must be non-empty with '+' only in its first position. For example "+919876" passes,
    ''' while "98+76" fails because Substring(1) gives "8+76".
    ''' </summary>
    Private Function ValidMobNo(ByVal strMob As String) As Boolean
        Try
            If strMob <> "" Then
                Dim i As Integer
                For i = 1 To Len(strMob)
                    If TrapKey(Asc(Mid(strMob, i, 1))) Then
                        Return False
                    End If
                Next i
                Dim segments() As String = strMob.Split(",")
                For i = 0 To segments.Length - 1
                    If segments(i).Length > 0 Then
                        If segments(i).Substring(1).Contains("+") Then
                            Return False
                        End If
                    Else
                        Return False
                    End If
                Next
            End If
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' Returns False (allowed) for digits 48–57, backspace 8, '+' 43, and the control codes 3 and
    ''' 22 that Ctrl+C and Ctrl+V produce. And binds tighter than Or, so the range test groups
    ''' correctly.
    ''' </summary>
    Private Function TrapKey(ByVal KCode As String) As Boolean
        If (KCode >= 48 And KCode <= 57 Or KCode = 8 Or KCode = 43 Or KCode = 3 Or KCode = 22) Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Runs after focus has left the box. On bad input it warns and puts focus back, but the text
    ''' is kept.
    ''' </summary>
    Private Sub txtMobileNo_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobileNo.Validated
        Try
            If Not ValidMobNo(txtMobileNo.Text) Then
                MessageBox.Show("Please correct Mobile Number", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtMobileNo.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtMobileNo_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMobileNo.TextChanged

    End Sub

    Private Sub txtname_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            txtname.SelectAll()
        End If
    End Sub

    Private Sub txtAddress_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            txtAddress.SelectAll()
        End If
    End Sub

    Private Sub txtCity_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtCity.KeyDown
        If e.Control And e.KeyCode = Keys.A Then
            txtCity.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Allows only letters and spaces, and empty text passes. For example "New York" is accepted,
    ''' but "St. Louis" fails on the '.' (code 46).
    ''' </summary>
    Private Function ValidCity(ByVal strText As String) As Boolean
        Try
            If strText <> "" Then
                Dim i As Integer
                For i = 1 To Len(strText)
                    If TrapCityKey(Asc(Mid(strText, i, 1))) Then
                        Return False
                    End If
                Next i
            End If
            Return True
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Function TrapCityKey(ByVal KCode As String) As Boolean
        ' Accepts A–Z (65–90), a–z (97–122) and space (32); anything else is trapped.
        If (KCode >= 65 And KCode <= 90 Or KCode >= 97 And KCode <= 122 Or KCode = 32) Then
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub txtCity_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Validated
        Try
            If Not ValidCity(txtCity.Text) Then
                MessageBox.Show("Please Enter valid City", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCity.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub txtname_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtname.Validated
        Try
            If Not ValidText(txtname.Text) Then
                MessageBox.Show("Please Enter valid Contact Name", "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtname.Focus()
                Exit Sub
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears checkName, rejects the text at the first character TrapTextKey refuses, and otherwise
    ''' succeeds only if a letter was seen. So an empty name or "123" returns False, while
    ''' "O'Neil-2" returns True.
    ''' </summary>
    Private Function ValidText(ByVal strText As String) As Boolean
        Try
            checkName = False
            If strText <> "" Then
                Dim i As Integer
                For i = 1 To Len(strText)
                    If TrapTextKey(Asc(Mid(strText, i, 1))) Then
                        Return False
                    End If
                Next i
            End If
            If checkName Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            WriteErrorLog(Now, ex.Message)
            MessageBox.Show(ex.Message, "Address Book", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function
    Private Function TrapTextKey(ByVal KCode As String) As Boolean
        ' Accepts letters, digits, '.', '_', space, '-' and the apostrophe. Only a letter sets
        ' checkName, which is the side effect ValidText depends on.
        If (KCode >= 65 And KCode <= 90 Or KCode >= 97 And KCode <= 122 Or KCode >= 48 And KCode <= 57 Or KCode = 46 Or KCode = 95 Or KCode = 32 Or KCode = 45 Or KCode = 39) Then
            If (KCode >= 65 And KCode <= 90 Or KCode >= 97 And KCode <= 122) Then
                checkName = True
            End If
            Return False
        Else
            Return True
        End If
    End Function


End Class
