''' <summary>
''' Test helper: a person at the screen. While an action runs, a timer on the test's thread answers
''' every modal window that opens: message boxes are read and closed, other dialogs go to answer.
''' </summary>
Friend Module Ui
    Friend Const Hidden As Reflection.BindingFlags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance

    Function Run(ByVal act As Action, Optional ByVal answer As Action(Of Form) = Nothing, Optional ByVal done As Func(Of Boolean) = Nothing) As List(Of String)
        Dim texts As New List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                   If Not f.Modal OrElse Not f.Visible OrElse Not seen.Add(f) Then Continue For
                                   Dim msg = f.GetType.GetField("msgbox_text", Hidden)
                                   If msg IsNot Nothing Then
                                       texts.Add(f.Text & ": " & msg.GetValue(f))
                                       f.Close()
                                   ElseIf answer IsNot Nothing Then
                                       answer(f)
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            act()
            Dim limit = Now.AddSeconds(30)
            Do While done IsNot Nothing AndAlso Not done() AndAlso Now < limit
                Application.DoEvents()
                Threading.Thread.Sleep(10)
            Loop
        Finally
            t.Dispose()
        End Try
        Return texts
    End Function

    ''' <summary>Answers a file dialog by typing the path and pressing Open.</summary>
    Function ChooseFile(ByVal path As String) As Action(Of Form)
        Return Sub(f)
                   Find(Of ComboBox)(f, Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = path
                   Find(Of Button)(f, Function(b) b.Text = "Open").PerformClick()
               End Sub
    End Function

    Function Find(Of T As Control)(ByVal parent As Control, ByVal test As Func(Of T, Boolean)) As T
        Return parent.Controls.OfType(Of T).First(test)
    End Function

    ''' <summary>Calls a private method of the program, as its button would after the dialog.</summary>
    Function CallPrivate(ByVal target As Object, ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return target.GetType.GetMethod(name, Hidden).Invoke(target, args)
    End Function

    Function GetPrivate(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType.GetField(name, Hidden).GetValue(target)
    End Function

    Sub SetPrivate(ByVal target As Object, ByVal name As String, ByVal value As Object)
        target.GetType.GetField(name, Hidden).SetValue(target, value)
    End Sub

    ''' <summary>A fresh folder that becomes the current one, where the program keeps its files.</summary>
    Function NewFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), "axeeditmod-" & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(d)
        Environment.CurrentDirectory = d
        Return d
    End Function
End Module
