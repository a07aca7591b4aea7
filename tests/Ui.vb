''' <summary>
''' Drives the program's forms as a user would: answers the message boxes and file dialogs that an
''' action opens, and reaches the designer's controls and the forms' own fields.
''' </summary>
Friend Module Ui

    Friend ReadOnly Folder As String = IO.Path.GetDirectoryName(GetType(ResizerForm).Assembly.Location)

    ''' <summary>
    ''' Runs action while each modal window it opens is answered: a file dialog opens file, a message
    ''' box gets its first button, and any other window is handed to other, which should close it (else
    ''' "left open" is noted). Returns the windows' captions in the order they opened.
    ''' </summary>
    Friend Function Answering(ByVal action As Action, Optional ByVal file As String = Nothing, Optional ByVal other As Action(Of Form) = Nothing) As List(Of String)
        Dim captions As New List(Of String)
        Dim handed As Form = Nothing
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim window As Form = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                If window Is Nothing Then Exit Sub
                timer.Stop()
                captions.Add(window.Text)
                Dim controls As List(Of Control) = AllControls(window)
                If window.GetType().Name = "DialogForm" Then
                    controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
                    controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                ElseIf window.GetType().Name = "MessageBoxForm" Then
                    controls.OfType(Of Button)().First().PerformClick()
                ElseIf window Is handed Then
                    captions.Add("left open")
                    window.DialogResult = DialogResult.Cancel
                Else
                    handed = window
                    other(window)
                End If
                timer.Start()
            End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return captions
    End Function

    Friend Function AllControls(ByVal parent As Control) As List(Of Control)
        Dim found As New List(Of Control)
        For Each child As Control In parent.Controls
            found.Add(child)
            found.AddRange(AllControls(child))
        Next
        Return found
    End Function

    ''' <summary>A designer control, menu item or private field of a form, by its name.</summary>
    Friend Function Part(ByVal owner As Object, ByVal name As String) As Object
        Dim flags As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic
        Dim [property] As PropertyInfo = owner.GetType().GetProperty(name, flags)
        If [property] IsNot Nothing Then Return [property].GetValue(owner)
        Return owner.GetType().GetField(name, flags).GetValue(owner)
    End Function

    ''' <summary>Raises a control's event as Windows Forms does, through its protected On method.</summary>
    Friend Sub Raise(ByVal control As Control, ByVal method As String, ByVal e As EventArgs)
        control.GetType().GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {e.GetType()}, Nothing).Invoke(control, {e})
    End Sub

    Friend Function Click(ByVal owner As Object, ByVal name As String, Optional ByVal file As String = Nothing) As List(Of String)
        Return Answering(Sub() CallByName(Part(owner, name), "PerformClick", CallType.Method), file)
    End Function

    ''' <summary>The main window, shown, so that its Load has run.</summary>
    Friend Function Shown() As ResizerForm
        Dim form As New ResizerForm()
        form.Show()
        Return form
    End Function

    ''' <summary>A picture file of width x height pixels in one colour, but for a white first pixel.</summary>
    Friend Function Picture(ByVal width As Integer, ByVal height As Integer, Optional ByVal fill As Color = Nothing) As String
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "picture" & width & "x" & height & ".png")
        Using bitmap As New Bitmap(width, height)
            Using g As Graphics = Graphics.FromImage(bitmap)
                g.Clear(If(fill.IsEmpty, Color.FromArgb(100, 50, 20), fill))
            End Using
            bitmap.SetPixel(0, 0, Color.White)
            bitmap.Save(path, Imaging.ImageFormat.Png)
        End Using
        Return path
    End Function

    ''' <summary>The main window with a picture loaded through Browse...</summary>
    Friend Function Loaded(ByVal width As Integer, ByVal height As Integer) As ResizerForm
        Dim form As ResizerForm = Shown()
        Click(form, "OpenButton", Picture(width, height))
        Return form
    End Function

    Friend Sub RemoveArt()
        For Each path As String In IO.Directory.GetFiles(Folder, "Excel Art *")
            IO.File.Delete(path)
        Next
    End Sub

End Module
