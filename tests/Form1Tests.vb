' Drives the real Form1 as a user does. Each test lays its own lormetra.sdf and IMAGENS pictures in
' the startup folder, which all tests share, so they stay in this one class and run one at a time.
Public Class Form1Tests

    ''' <summary>
    ''' Lay writes lormetra.sdf and the IMAGENS pictures into this folder, and Form1 is then
    ''' expected to show them, so the form must read from this same folder.
    ''' </summary>
    Private ReadOnly startup As String = Application.StartupPath
    Private ReadOnly database As String = IO.Path.Combine(Application.StartupPath, "lormetra.sdf")

    ' Makes the database from LORMETRA.sql with the codigos in id order, and for each a picture
    ' whose width is its place in the list, counted from 1.
    Private Sub Lay(ByVal ParamArray codigos As String())
        ' File.Delete does nothing when the file is absent, so the first test can start from
        ' nothing; later tests get a fresh database here instead of adding rows to the one an
        ' earlier test left behind.
        IO.File.Delete(database)
        IO.Directory.CreateDirectory(IO.Path.Combine(startup, "IMAGENS"))
        ' With pooling off, disposing the connection releases the file, so Form1 can open it and
        ' the next Lay can delete it.
        Using cn As New SqliteConnection("Data Source=" & database & ";Pooling=False")
            cn.Open()
            Dim cmd As SqliteCommand = cn.CreateCommand()
            ' The whole script is sent as one command text, and each of its statements runs in
            ' turn, creating the produtos table before any insert.
            cmd.CommandText = IO.File.ReadAllText(IO.Path.Combine(startup, "LORMETRA.sql"))
            cmd.ExecuteNonQuery()
            cmd.CommandText = "insert into produtos (id, codigo, descr, tipo) values (@id, @codigo, @descr, @tipo)"
            For i As Integer = 0 To codigos.Length - 1
                ' Clearing on each pass keeps the four named parameters to one copy each, instead
                ' of adding another set for every row.
                cmd.Parameters.Clear()
                ' Ids follow the argument order. Lay("30", "10", "20") gives 30 id 1, 10 id 2 and
                ' 20 id 3, so the list order the tests expect is id order, not codigo order.
                cmd.Parameters.AddWithValue("@id", i + 1)
                cmd.Parameters.AddWithValue("@codigo", codigos(i))
                cmd.Parameters.AddWithValue("@descr", "Descr " & codigos(i))
                cmd.Parameters.AddWithValue("@tipo", "TIPO " & codigos(i))
                cmd.ExecuteNonQuery()
                ' A width of i + 1 lets a test tell which picture is shown: "20" at index 2 gets a
                ' width of 3.
                Using picture As New Bitmap(i + 1, 1)
                    picture.Save(IO.Path.Combine(startup, "IMAGENS", codigos(i) & "a.jpg"), Imaging.ImageFormat.Jpeg)
                End Using
            Next
        End Using
    End Sub

    ''' <summary>
    ''' Reads codext through its own connection, so an assertion sees what Form1 committed to the
    ''' file rather than what the form displays.
    ''' </summary>
    Private Function Codext(ByVal file As String, ByVal codigo As String) As Object
        Using cn As New SqliteConnection("Data Source=" & file & ";Pooling=False")
            cn.Open()
            Dim cmd As SqliteCommand = cn.CreateCommand()
            cmd.CommandText = "select codext from produtos where codigo=@codigo"
            cmd.Parameters.AddWithValue("@codigo", codigo)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Function NewFolder() As String
        ' A random name under the temp folder gives each test a new, empty folder.
        Return IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
    End Function

    Private Function Open() As Form1
        Dim form As New Form1
        form.Show()
        ' DoEvents runs the messages queued by Show before the test reads the controls.
        Application.DoEvents()
        Return form
    End Function

    ' Chooses the folder in Form1's folder browser, which opens on it, presses the button, and
    ' answers the folder browser and every MsgBox with their AcceptButton. Returns the messages
    ' shown, which Mono's message box keeps in its field msgbox_text.
    Private Function Press(ByVal form As Form1, ByVal button As Button, ByVal folder As String) As List(Of String)
        Dim messages As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread inside the modal loop of each dialog, so it
        ' can answer dialogs that would otherwise block PerformClick forever.
        Using answer As New Timer With {.Interval = 50}
            AddHandler answer.Tick,
                Sub()
                    ' The forms are copied to an array because clicking an AcceptButton closes a
                    ' form and changes OpenForms while the loop runs.
                    For Each other As Form In Application.OpenForms.Cast(Of Form)().ToArray()
                        If other IsNot form AndAlso other.AcceptButton IsNot Nothing Then
                            ' The folder browser has no such field, so only message boxes add
                            ' text, and they add it before being closed.
                            Dim text = other.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                            If text IsNot Nothing Then messages.Add(text.GetValue(other))
                            other.AcceptButton.PerformClick()
                        End If
                    Next
                End Sub
            answer.Start()
            form.FDB1.SelectedPath = folder
            ' PerformClick returns only after the timer has closed every dialog it raised; leaving
            ' the Using then disposes the timer.
            button.PerformClick()
        End Using
        Return messages
    End Function

    <Fact>
    Public Sub StartShowsFirstProductAndSelectionShowsAnother()
        ' The codigos are laid out of sorted order, so these assertions show that the list keeps
        ' id order and that the first item is displayed at start.
        Lay("30", "10", "20")
        Using form As Form1 = Open()
            Assert.Equal({"30", "10", "20"}, form.ListBox1.Items.Cast(Of Object)().Select(Function(item) form.ListBox1.GetItemText(item)))
            Assert.Equal("Descr 30", form.Label1.Text)
            Assert.Equal("TIPO 30", form.Label5.Text)
            Assert.Equal("30", form.TextBox2.Text)
            Assert.Equal("", form.TextBox1.Text)
            Assert.Equal(1, form.PictureBox1.Image.Width)

            ' Setting SelectedIndex alone refreshes the labels, the code box and the picture,
            ' without any button being pressed.
            form.ListBox1.SelectedIndex = 2
            Assert.Equal("Descr 20", form.Label1.Text)
            Assert.Equal("TIPO 20", form.Label5.Text)
            Assert.Equal("20", form.TextBox2.Text)
            Assert.Equal(3, form.PictureBox1.Image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub ProximoSavesNewCodeAndMovesOnUntilTheLast()
        Lay("1", "2")
        Using form As Form1 = Open()
            form.TextBox1.Text = "A1"
            ' Button1 stores TextBox1 as the current product's codext, then moves to the next
            ' product, which enables Button2.
            form.Button1.PerformClick()
            Assert.Equal("A1", Codext(database, "1"))
            Assert.Equal("2", form.TextBox2.Text)
            Assert.True(form.Button2.Enabled)

            form.TextBox1.Text = "A2"
            form.Button1.PerformClick()
            Assert.Equal("A2", Codext(database, "2"))
            Assert.False(form.Button1.Enabled)
            ' At the last item Button1 is disabled and the selection stays at index 1.
            Assert.Equal(1, form.ListBox1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub AnteriorSavesNewCodeAndMovesBackUntilTheFirst()
        Lay("1", "2")
        Using form As Form1 = Open()
            form.ListBox1.SelectedIndex = 1
            form.TextBox1.Text = "B2"
            ' Button2 mirrors Button1: it saves the code, then moves back, until it is disabled at
            ' index 0.
            form.Button2.PerformClick()
            Assert.Equal("B2", Codext(database, "2"))
            Assert.Equal("1", form.TextBox2.Text)
            Assert.True(form.Button1.Enabled)

            form.TextBox1.Text = "B1"
            form.Button2.PerformClick()
            Assert.Equal("B1", Codext(database, "1"))
            Assert.False(form.Button2.Enabled)
            Assert.Equal(0, form.ListBox1.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub EmptyNewCodeIsSavedAsASpace()
        Lay("1", "2")
        Using form As Form1 = Open()
            form.TextBox1.Text = ""
            form.Button1.PerformClick()
            ' An empty box is stored as a single space rather than an empty string.
            Assert.Equal(" ", Codext(database, "1"))
        End Using
    End Sub

    <Fact>
    Public Sub ExportarCopiesTheDatabaseToTheChosenFolder()
        Lay("1", "2")
        Dim folder As String = NewFolder()
        Using form As Form1 = Open()
            Assert.Equal({"Backup exportado com Sucesso em " & folder}, Press(form, form.Button4, folder))
        End Using
        ' The bytes are compared after the form is disposed, so the copy must equal the current
        ' database exactly.
        Assert.Equal(IO.File.ReadAllBytes(database), IO.File.ReadAllBytes(IO.Path.Combine(folder, "lormetra.sdf")))
    End Sub

    <Fact>
    Public Sub ImportarReplacesTheDatabaseAndReloadsTheList()
        ' The backup holds two rows while the later startup database holds three, so a count of 2
        ' and "7" shown first prove the file was replaced and reloaded.
        Lay("7", "8")
        Dim folder As String = NewFolder()
        IO.File.Copy(database, IO.Path.Combine(folder, "lormetra.sdf"))
        Lay("1", "2", "8")
        Using form As Form1 = Open()
            Assert.Equal({"Backup importado com Sucesso!"}, Press(form, form.Button5, folder))
            Assert.Equal(2, form.ListBox1.Items.Count)
            Assert.Equal("7", form.TextBox2.Text)
            Assert.Equal("Descr 7", form.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ImportarFromAFolderWithoutDatabaseChangesNothing()
        Lay("1", "2")
        Dim before As Byte() = IO.File.ReadAllBytes(database)
        Dim folder As String = NewFolder()
        Using form As Form1 = Open()
            Assert.Equal({"Caminho Inválido."}, Press(form, form.Button5, folder))
        End Using
        ' Identical bytes prove the rejected import left the database untouched.
        Assert.Equal(before, IO.File.ReadAllBytes(database))
    End Sub

    <Fact>
    Public Sub OkSavesNewCodeAndClosesTheWindow()
        Lay("1")
        Using form As Form1 = Open()
            form.TextBox1.Text = "C1"
            form.Button3.PerformClick()
            ' Closing a form opened with Show disposes it, so IsDisposed shows that Button3 closed
            ' the window; codext is checked only after that.
            Assert.True(form.IsDisposed)
        End Using
        Assert.Equal("C1", Codext(database, "1"))
    End Sub

End Class
