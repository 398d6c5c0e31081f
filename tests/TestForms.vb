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
            ERezept2.ModuleMain.ProcPath = AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c, "\"c)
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

End Module
