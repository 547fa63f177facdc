''' <summary>
''' Answers the windows a job opens (its dialogs and message boxes) while the job runs, the way a
''' user would: each new form is handed to Respond once, when it has been shown.
''' </summary>
Friend Module Dialogs

    ''' <summary>The texts of the message boxes answered during the last Run.</summary>
    Friend Messages As New List(Of String)

    Friend Sub Run(ByVal Job As Action, ByVal Respond As Action(Of Form))
        Dim oSeen As New HashSet(Of Form)
        Dim oTimer As New Timer With {.Interval = 50}
        Messages.Clear()
        AddHandler oTimer.Tick,
            Sub()
                For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    ' Mono's finalizer of a dialog that had an owner fails when the test domain
                    ' unloads (a form that closes itself while loading is never visible here).
                    GC.SuppressFinalize(f)
                    If f.Visible AndAlso Not oSeen.Contains(f) AndAlso f.Modal Then
                        oSeen.Add(f)
                        If f.GetType().Name = "MessageBoxForm" Then
                            Messages.Add(MessageText(f))
                        End If
                        Respond(f)
                    End If
                Next
            End Sub
        oTimer.Start()
        Try
            Job()
        Finally
            oTimer.Stop()
            oTimer.Dispose()
        End Try
    End Sub

    ''' <summary>Presses the first button of a message box (OK or Yes); closes any other form with Cancel.</summary>
    Friend Sub Accept(ByVal f As Form)
        Click(f, "OK", "&OK", "Yes", "&Yes")
    End Sub

    ''' <summary>Types a file name into Mono's file dialog and presses Open.</summary>
    Friend Sub OpenFile(ByVal f As Form, ByVal FileName As String)
        AllControls(f).OfType(Of ComboBox)().Single(Function(c) c.Text = "").Text = FileName
        Click(f, "Open")
    End Sub

    ''' <summary>Clicks the button whose text is one of Texts (a message box's, or a form's).</summary>
    Friend Sub Click(ByVal f As Form, ParamArray Texts As String())
        If f.GetType().FullName = "System.Windows.Forms.CommonDialog+DialogForm" Then
            ' Mono's file dialog lists its folder on a worker thread, which fails (and ends the
            ' process) when the dialog is closed before it is done: let it finish first.
            Threading.Thread.Sleep(1000)
        End If
        Dim oButton As Button = AllControls(f).OfType(Of Button)().FirstOrDefault(Function(b) Texts.Contains(b.Text))
        If oButton Is Nothing Then
            f.DialogResult = DialogResult.Cancel
        Else
            oButton.PerformClick()
        End If
    End Sub

    ''' <summary>A user's click on a control (buttons and picture boxes alike).</summary>
    Friend Sub ClickOn(ByVal c As Control)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Runs Action on the form's own message loop: a dialog it opens is then answered too (Mono
    ''' does not run the answering timer again while one of its answers is still running).
    ''' </summary>
    Friend Sub Later(ByVal f As Form, ByVal Action As Action)
        f.BeginInvoke(Action)
    End Sub

    Friend Function AllControls(ByVal Parent As Control) As IEnumerable(Of Control)
        Return Parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function

    Private Function MessageText(ByVal f As Form) As String
        Dim oField As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        If oField Is Nothing Then Return f.Text
        Return CStr(oField.GetValue(f))
    End Function

End Module
