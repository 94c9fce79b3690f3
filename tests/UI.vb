' Answers the message boxes that the program's handlers show.
Module UI

    ''' <summary>
    ''' Runs the action; each message box it shows is answered with the reply. Gives their texts.
    ''' </summary>
    Function Answer(ByVal action As Action, Optional ByVal reply As DialogResult = DialogResult.OK) As List(Of String)
        Dim texts As New List(Of String)
        WhileTicking(Sub(timer)
                         For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                             If frm.GetType().Name = "MessageBoxForm" AndAlso frm.Visible Then
                                 texts.Add(frm.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(frm))
                                 frm.DialogResult = reply
                             End If
                         Next
                     End Sub, action)
        Return texts
    End Function

    ''' <summary>
    ''' Runs the action; when it opens the file dialog, the path is typed in and Open is clicked.
    ''' </summary>
    Sub ChooseFile(ByVal dialog As FileDialog, ByVal path As String, ByVal action As Action)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        Dim fileName As ComboBox = GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(dialog)
        Dim open As Button = GetType(FileDialog).GetField("openSaveButton", flags).GetValue(dialog)
        WhileTicking(Sub(timer)
                         If fileName.FindForm() IsNot Nothing AndAlso fileName.FindForm().Visible Then
                             timer.Stop()
                             fileName.Text = path
                             open.PerformClick()
                         End If
                     End Sub, action)
    End Sub

    ''' <summary>
    ''' Runs the action; when it opens an InputBox with the title, the text is typed in and OK is
    ''' clicked.
    ''' </summary>
    Sub TypeInto(ByVal title As String, ByVal text As String, ByVal action As Action)
        WhileTicking(Sub(timer)
                         For Each frm As Form In Application.OpenForms.Cast(Of Form).ToList()
                             If frm.Text = title AndAlso frm.Visible AndAlso frm.Controls.OfType(Of TextBox).Any() Then
                                 timer.Stop()
                                 frm.Controls.OfType(Of TextBox).First().Text = text
                                 frm.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                             End If
                         Next
                     End Sub, action)
    End Sub

    ''' <summary>
    ''' Runs the action while a timer calls onTick every 50 ms; a message box's or dialog's modal
    ''' loop keeps it ticking.
    ''' </summary>
    Private Sub WhileTicking(ByVal onTick As Action(Of Timer), ByVal action As Action)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub() onTick(timer)
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' The screen's Activated, as when it comes to the front again: Windows raises it then, Mono
    ''' raises it for an MDI child only when its handle is made.
    ''' </summary>
    Sub RaiseActivated(ByVal frm As Form)
        GetType(Form).GetMethod("OnActivated", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(frm, {EventArgs.Empty})
    End Sub

    ''' <summary>One tick of the timer, as if its interval had passed.</summary>
    Sub Tick(ByVal timer As Timer)
        GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer, {EventArgs.Empty})
    End Sub

    ''' <summary>Lets the forms' timers and events run for a while.</summary>
    Sub Pump(ByVal milliseconds As Integer)
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        While Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

End Module
