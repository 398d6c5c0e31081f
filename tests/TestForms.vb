' Form_Main and the program's globals are one shared copy per process, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program's main form as My.Application makes it (the default instance), shown once with the
''' test output folder, where the stubs' DPC files lie, as the exe's folder.
''' </summary>
Friend Module TestForms

    Friend Function MainForm() As ERezept2.Form_Main
        Dim main As ERezept2.Form_Main = ERezept2.My.MyProject.Forms.Form_Main
        If Not main.Visible Then
            ERezept2.ModuleMain.ProcPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c) & "\"
            main.Show()
            Application.DoEvents()
        End If
        Return main
    End Function

    ''' <summary>Runs a Private member of the program the way its own event or caller would.</summary>
    Friend Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Static Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic
        Dim t As Type = If(TypeOf target Is Type, DirectCast(target, Type), target.GetType())
        Return t.GetMethod(name, flags).Invoke(If(TypeOf target Is Type, Nothing, target), args)
    End Function

    ''' <summary>
    ''' Runs a menu handler as a user at the screen answers its dialogs: each MsgBox takes the next
    ''' answer (a MsgBoxResult) and each file dialog or InputBox the next string, typed into its
    ''' name or text box and confirmed. A timer finds the dialog inside its modal loop. A dialog with
    ''' no answer left is closed with No (or cancelled) and the test fails. Returns the texts of the
    ''' message boxes.
    ''' </summary>
    Friend Function Answering(ByVal run As Action, ByVal ParamArray answers() As Object) As List(Of String)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        Dim left As New Queue(Of Object)(answers)
        Dim texts As New List(Of String), unanswered As New List(Of String)
        Dim answered As New HashSet(Of Form), stuck As Integer
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal)
                If dialog Is Nothing Then Return
                If answered.Contains(dialog) Then
                    ' Answered, yet still open five seconds later: it is closed and the test fails.
                    stuck += 1
                    If stuck Mod 50 = 0 Then unanswered.Add("still open: " & dialog.Text) : dialog.Close()
                    Return
                End If
                answered.Add(dialog)
                stuck = 0
                Dim owner As Object = If(dialog.GetType().Name = "DialogForm", dialog.GetType().GetField("owner", flags).GetValue(dialog), Nothing)
                If TypeOf owner Is FileDialog AndAlso left.Count <> 0 AndAlso TypeOf left.Peek() Is String Then
                    DirectCast(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(owner), ComboBox).Text = CStr(left.Dequeue())
                    ' Clicked after this Tick returns, so the timer goes on answering a box the click opens.
                    dialog.BeginInvoke(New Action(AddressOf DirectCast(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(owner), Button).PerformClick))
                ElseIf dialog.Controls.OfType(Of TextBox)().Count = 1 AndAlso left.Count <> 0 AndAlso TypeOf left.Peek() Is String Then
                    ' An InputBox: its one text box takes the answer, then OK.
                    dialog.Controls.OfType(Of TextBox)().Single().Text = CStr(left.Dequeue())
                    dialog.DialogResult = DialogResult.OK
                ElseIf dialog.GetType().Name = "MessageBoxForm" Then
                    texts.Add(CStr(dialog.GetType().GetField("msgbox_text", flags).GetValue(dialog)))
                    If left.Count <> 0 AndAlso TypeOf left.Peek() Is MsgBoxResult Then
                        dialog.DialogResult = CType(left.Dequeue(), DialogResult)
                    Else
                        unanswered.Add(texts.Last())
                        dialog.DialogResult = DialogResult.No
                    End If
                Else
                    unanswered.Add(dialog.Text)
                    dialog.DialogResult = DialogResult.Cancel
                End If
            End Sub
        timer.Start()
        Try
            run()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Assert.True(unanswered.Count = 0, "Not answered: " & String.Join(" / ", unanswered) & " (message boxes: " & String.Join(" / ", texts) & ")")
        Assert.True(left.Count = 0, "Not asked for: " & String.Join(" / ", left))
        Return texts
    End Function

End Module
