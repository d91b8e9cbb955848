' Answers the modal windows that a click opens, from a timer, as a user at the screen would.
Module Dialogs
    Private Function All(c As Control) As IEnumerable(Of Control)
        Return {c}.Concat(c.Controls.Cast(Of Control)().SelectMany(AddressOf All))
    End Function

    ' Runs act; a message box it shows is closed, and what it said is returned, any other modal
    ' window is handed to respond.
    Function Answer(act As Action, Optional respond As Action(Of Form) = Nothing) As String
        Dim said As String = Nothing
        Dim seen As New List(Of Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso Not seen.Contains(x)).ToList()
                                   Dim text = f.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
                                   Dim thumbnails = Listing(f)
                                   If text IsNot Nothing Then
                                       seen.Add(f)
                                       said = text.GetValue(f)
                                       f.Close()
                                   ElseIf thumbnails IsNot Nothing AndAlso Threading.Monitor.TryEnter(thumbnails) Then
                                       seen.Add(f)
                                       Try
                                           respond(f)
                                       Finally
                                           Threading.Monitor.Exit(thumbnails)
                                       End Try
                                   End If
                               Next
                           End Sub
        t.Start()
        act()
        t.Stop()
        Return said
    End Function

    ' Mono's file dialog lists its folder, then makes the pictures' thumbnails on a thread that holds
    ' a lock while it waits for the window, and closing the dialog waits for that lock. So a dialog is
    ' answered once its folder is listed and while the test holds that lock, else on a later tick.
    ' Returns that lock, or Nothing while the folder is not listed yet.
    Private Function Listing(dialog As Form) As Object
        Dim hidden = BindingFlags.Instance Or BindingFlags.NonPublic
        Dim view = All(dialog).OfType(Of ListView)().SingleOrDefault()
        If view Is Nothing Then Return New Object
        Dim creator = view.GetType().GetField("thumbCreator", hidden).GetValue(view)
        Return creator?.GetType().GetField("lockobject", hidden).GetValue(creator)
    End Function

    ' Types the pictures' full paths into the open dialog's file name box and opens them.
    Sub OpenFiles(dialog As Form, files As String())
        All(dialog).OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text =
            String.Join(" ", files.Select(Function(f) """" & f & """"))
        Press(dialog, "Open")
    End Sub

    ' The names of the files that the open dialog lists.
    Function Listed(dialog As Form) As String()
        Return All(dialog).OfType(Of ListView)().Single().Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray()
    End Function

    Sub ChooseFolder(dialog As Form, folder As String)
        Dim owner = dialog.GetType().GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(dialog)
        CType(owner, FolderBrowserDialog).SelectedPath = folder
        Press(dialog, "OK")
    End Sub

    Private Sub Press(dialog As Form, button As String)
        All(dialog).OfType(Of Button)().First(Function(b) b.Text = button).PerformClick()
    End Sub
End Module
