' A Windows Forms editor that lets the user step through products in a local SQL Server Compact
' file in the startup folder and edit each product's codext value. Load fills ListBox1 with
' product codes, and each selection change looks up that code's descr, tipo and codext and loads
' its picture. The next, previous and OK buttons first write TextBox1 back to the product being
' left through update_dados, then move or close. Two more buttons copy the database file out to,
' or in from, a chosen folder and reload the list after an import. Each operation opens and closes
' its own connection.
Imports System.Data.SqlServerCe

Public Class Form1
    Dim conn As New SqlCeConnection

    ''' <summary>
    ''' Saves the new code typed in TextBox1 for the product selected in ListBox1. The navigation
    ''' buttons call this before moving the selection, and OK before closing, so the save goes to the
    ''' product being left.
    ''' </summary>
    Private Sub update_dados()

        ' An empty box is stored as a single space rather than an empty string, and the box itself
        ' is left showing that space.
        If (TextBox1.Text = "") Then
            TextBox1.Text = " "
        End If

        Dim connString As String = "data source=" & (Application.StartupPath & "\LORMETRA.sdf")
        Dim cn As SqlCeConnection = New SqlCeConnection(connString)
        Dim qr As String = "update produtos set codext=@codext where codigo=@codigo"
        Dim cmd As SqlCeCommand = New SqlCeCommand(qr, cn)
        cmd.Parameters.AddWithValue("@codext", TextBox1.Text)
        ' ListBox1.Text is the displayed code of the current item, so every row with that codigo
        ' gets the new codext.
        cmd.Parameters.AddWithValue("@codigo", ListBox1.Text)

        If (cn.State = System.Data.ConnectionState.Closed) Then
            cn.Open()
        End If

        cmd.ExecuteNonQuery()
        cn.Close()

    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim connString As String = "data source=" & (Application.StartupPath & "\LORMETRA.sdf")
        Dim cn As SqlCeConnection = New SqlCeConnection(connString)
        ' DISTINCT applies to the codigo and id pair, so a code stored under two ids shows up
        ' twice in the list.
        Dim query As String = "Select distinct codigo,id from produtos order by id"
        Dim da As SqlCeDataAdapter = New SqlCeDataAdapter(query, cn)
        Dim ds As DataSet = New DataSet()

        cn.Open()
        da.Fill(ds, "produtos")
        cn.Close()

        With ListBox1
            .DisplayMember = "CODIGO"
            .ValueMember = "CODIGO"
            ' Binding the DataSource selects the first row and raises SelectedIndexChanged, so the
            ' detail lookup runs during Load.
            .DataSource = ds.Tables("produtos").DefaultView
        End With

        ' If the table has no rows, this throws, because index 0 does not exist.
        ListBox1.SelectedIndex = 0

        Label5.Text = Label5.Text.ToUpper()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        update_dados()
        Me.Close()
    End Sub


    Private Sub ListBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox1.SelectedIndexChanged

        TextBox1.Text = ""

        Dim connString As String = "data source=" & (Application.StartupPath & "\LORMETRA.sdf")
        Dim cn As SqlCeConnection = New SqlCeConnection(connString)
        Dim query As String = "Select descr,tipo,codext from produtos where codigo=@codigo"
        Dim da As SqlCeDataAdapter = New SqlCeDataAdapter(query, cn)
        ' Runs for whichever code is selected at the time, including the first item chosen during
        ' binding.
        da.SelectCommand.Parameters.AddWithValue("@codigo", ListBox1.Text)
        Dim ds As DataSet = New DataSet()

        cn.Open()
        da.Fill(ds, "produtos")
        cn.Close()

        ' All three controls bind to the same view and share one position, so each shows one
        ' column of the first matching row.
        With descrlist
            .DataSource = ds.Tables("produtos").DefaultView
            .DisplayMember = "descr"
            .ValueMember = "descr"
        End With

        ' If no row matches the code, setting index 0 throws.
        descrlist.SelectedIndex = 0
        '--------------
        With tipolist
            .DataSource = ds.Tables("produtos").DefaultView
            .DisplayMember = "tipo"
            .ValueMember = "tipo"
        End With

        tipolist.SelectedIndex = 0

        '------------
        With codextlist
            .DataSource = ds.Tables("produtos").DefaultView
            .DisplayMember = "codext"
            .ValueMember = "codext"
        End With

        codextlist.SelectedIndex = 0
        Label1.Text = descrlist.Text
        Label5.Text = tipolist.Text
        ' TextBox1 now holds the stored codext, which update_dados writes back unchanged unless
        ' the user edits it.
        TextBox1.Text = codextlist.Text
        TextBox2.Text = ListBox1.Text
        '-----------

        TextBox1.Focus()


        ' For code 123 this loads StartupPath\IMAGENS\123a.jpg, and FromFile throws if that file
        ' is missing.
        PictureBox1.Image = Image.FromFile(IO.Path.Combine(Application.StartupPath, "IMAGENS", ListBox1.Text & "a.jpg"))
    End Sub

    ''' <summary>
    ''' Moves to the previous item. With 5 items and the first one selected, index becomes -1, so
    ''' Button2 is disabled and the selection stays. Any other position moves back one and keeps
    ''' Button1 enabled.
    ''' </summary>
    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        update_dados()
        Dim totitm As Integer
        Dim index As Integer

        totitm = Me.ListBox1.Items.Count - 1

        index = Me.ListBox1.SelectedIndex - 1
        If index > totitm Then
            Me.Button1.Enabled = False
        Else
            Me.Button1.Enabled = True
        End If

        If index < 0 Then
            Me.Button2.Enabled = False
        Else
            Me.Button2.Enabled = True
            Me.ListBox1.SelectedIndex = index
        End If
    End Sub

    ''' <summary>
    ''' Moves to the next item. With 5 items, totitm is 4, so from item 4 index becomes 5, Button1
    ''' is disabled and the selection stays. Button2 is enabled because index is never below 0 here.
    ''' </summary>
    Private Sub Button1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        update_dados()

        Dim totitm As Integer
        Dim index As Integer

        totitm = Me.ListBox1.Items.Count - 1

        index = Me.ListBox1.SelectedIndex + 1
        If index > totitm Then
            Me.Button1.Enabled = False
        Else
            Me.Button1.Enabled = True
            Me.ListBox1.SelectedIndex = index
        End If

        If index < 0 Then
            Me.Button2.Enabled = False
        Else
            Me.Button2.Enabled = True
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        FDB1.Description = "Selecione uma pasta para realizar o Backup"
        FDB1.RootFolder = Environment.SpecialFolder.MyComputer

        ' Let the user create a new folder.
        FDB1.ShowNewFolderButton = True

        ' Display the dialog box and interpret the outcome.
        If FDB1.ShowDialog = Windows.Forms.DialogResult.OK Then

            ' The database file is copied under the same name into the chosen folder.
            Dim caminho As String = FDB1.SelectedPath
            ' Windows file names ignore case, so this is the same LORMETRA.sdf file the
            ' connections open.
            FileCopy(Application.StartupPath & "\lormetra.sdf", caminho & "\lormetra.sdf")

            MsgBox("Backup exportado com Sucesso em " & caminho)

        End If

    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        FDB1.Description = "Selecione o diretório de origem"
        FDB1.RootFolder = Environment.SpecialFolder.MyComputer

        ' Let the user create a new folder.
        FDB1.ShowNewFolderButton = True

        ' Display the dialog box and interpret the outcome.
        If FDB1.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim caminho As String = FDB1.SelectedPath
            ' The chosen folder must already hold a file named lormetra.sdf; otherwise only the
            ' error message is shown.
            If (IO.File.Exists(caminho & "\lormetra.sdf") = True) Then
                ' This replaces the working database file in the startup folder with the chosen
                ' copy.
                FileCopy(caminho & "\lormetra.sdf", Application.StartupPath & "\lormetra.sdf")

                MsgBox("Backup importado com Sucesso!")
                ' The list is reloaded from the replaced file in the same way as Load, so the
                ' imported codes and details appear.
                Dim connString As String = "data source=" & (Application.StartupPath & "\LORMETRA.sdf")
                Dim cn As SqlCeConnection = New SqlCeConnection(connString)
                Dim query As String = "Select distinct codigo,id from produtos order by id"
                Dim da As SqlCeDataAdapter = New SqlCeDataAdapter(query, cn)
                Dim ds As DataSet = New DataSet()

                cn.Open()
                da.Fill(ds, "produtos")
                cn.Close()

                With ListBox1
                    .DataSource = ds.Tables("produtos").DefaultView
                    .DisplayMember = "CODIGO"
                    .ValueMember = "CODIGO"
                End With

                ListBox1.SelectedIndex = 0

                ' Label5 now holds the first imported product's tipo, which is shown in upper case
                ' as it is at startup.
                Label5.Text = Label5.Text.ToUpper()
            Else
                MsgBox("Caminho Inválido.")
            End If
        End If
    End Sub
End Class
