''' <summary>
''' Starts the program inside the test process as Form3 starts it, with the command line that a
''' test gives, and answers the program's message boxes.
''' </summary>
Friend Module Omgivning
    Private Const Dold As BindingFlags = BindingFlags.NonPublic Or BindingFlags.Instance

    Friend ReadOnly Property StackFil As String
        Get
            Return MyProject.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData & "\Stack.dll"
        End Get
    End Property

    ''' <summary>Fresh forms and default settings, the given arguments, then Form3 as the start form.</summary>
    Friend Sub Starta(ByVal ParamArray args() As String)
        Dim app = MyProject.Application
        ' The test runner is the entry assembly: My.Application.Info is the program's own here.
        GetType(ApplicationServices.ApplicationBase).GetField("m_AssemblyInfo", Dold).SetValue(app, New ApplicationServices.AssemblyInfo(GetType(CymeRia.Form1).Assembly))
        GetType(ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Dold).SetValue(app, New ObjectModel.ReadOnlyCollection(Of String)(args))
        Environment.CurrentDirectory = app.Info.DirectoryPath
        If MyProject.Forms.m_Form1 IsNot Nothing Then MyProject.Forms.Form1.Timer2.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray
            f.Dispose()
        Next
        MyProject.Forms.Form1 = Nothing
        MyProject.Forms.Form2 = Nothing
        MyProject.Forms.OptionsPage = Nothing
        MyProject.Forms.Form3.Show()
        Application.DoEvents()
    End Sub

    ''' <summary>Runs the action; the first form it opens that hitta picks is handed to svara.</summary>
    Friend Sub Medan(ByVal hitta As Func(Of Form, Boolean), ByVal svara As Action(Of Form), ByVal action As Action)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(hitta)
                               If f Is Nothing Then Return
                               t.Stop()
                               svara(f)
                           End Sub
        t.Start()
        action()
        t.Dispose()
    End Sub

    ''' <summary>Runs the action and gives the text of the message box it shows (Nothing if none), closing it.</summary>
    Friend Function Felruta(ByVal action As Action) As String
        Dim text As String = Nothing
        Medan(Function(f) f.GetType.Name = "MessageBoxForm",
              Sub(f)
                  text = f.GetType.GetField("msgbox_text", Dold).GetValue(f)
                  f.Close()
              End Sub, action)
        Return text
    End Function

    ''' <summary>Calls a Protected or Private member, as the event it handles would.</summary>
    Friend Sub Anropa(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object)
        target.GetType.GetMethod(name, Dold Or BindingFlags.FlattenHierarchy).Invoke(target, args)
    End Sub

    ''' <summary>A fresh folder under the temporary one.</summary>
    Friend Function NyMapp(ByVal name As String) As String
        Dim dir = Path.Combine(Path.GetTempPath(), "cymeria-tests", name)
        If Directory.Exists(dir) Then Directory.Delete(dir, True)
        Directory.CreateDirectory(dir)
        Return dir
    End Function
End Module
