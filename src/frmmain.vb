Imports System.IO
Public Class frmmain

    ''' <summary>
    ''' Collects messages for the current rename run; only its count is used.
    ''' </summary>
    Dim ErrorList As New ArrayList
    'A funtion to add files in list box from drop items
    Private Sub lstFiles_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFiles.DragDrop

        Dim MyFiles() As String
        Dim i As Integer

        ' Get The Dropped Objects
        MyFiles = DirectCast(e.Data.GetData(DataFormats.FileDrop), String())
        'validates dropped objects as File(s) & Folder(s)
        For i = 0 To MyFiles.Length - 1
            ' Paths are added without a duplicate check. A path listed twice is renamed on its
            ' first pass and fails on its second, adding an error entry.
            If Directory.Exists(MyFiles(i)) Then
                'object is a Folder
                ' The sub-folder question is asked once for each dropped folder.
                If MessageBox.Show("The dropped Item is a Folder. Do you want to include files from its sub-folders too?", "INFORMATION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    RecursiveSearch(MyFiles(i))
                Else
                    SimpleSearch(MyFiles(i))
                End If
            Else
                ' Add  each file to the listbox
                lstFiles.Items.Add(MyFiles(i))
            End If
        Next i
        UpdateFileCount()

    End Sub
    'a function to enable drag and drop 
    Private Sub lstFiles_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles lstFiles.DragEnter

        If e.Data.GetDataPresent(DataFormats.FileDrop) Then

            ' Without an effect the drop is refused and DragDrop never fires.
            e.Effect = DragDropEffects.All
        End If

    End Sub
    'A function that Searchs a given Folder & its sub-folders for files and adds them to the list box
    Private Function RecursiveSearch(ByVal path As String) As Boolean

        Dim di As New IO.DirectoryInfo(path)

        Try
            Dim entries As IO.FileSystemInfo() = di.GetFileSystemInfos
            Dim entry As IO.FileSystemInfo
            For Each entry In entries
                ' A subfolder that cannot be read makes only its own call return False. Files
                ' already listed stay, and the result is not checked.
                If (entry.Attributes And FileAttributes.Directory) = FileAttributes.Directory Then
                    RecursiveSearch(entry.FullName)
                Else
                    lstFiles.Items.Add(entry.FullName)
                End If
            Next

            Return True 'If this function succeeded

        Catch ex As Exception
            Return False
        End Try
    End Function
    'A function that Searchs a given Folder & adds it's files to the list box
    Private Function SimpleSearch(ByVal path As String) As Boolean

        Dim di As New IO.DirectoryInfo(path)

        Try
            Dim entries As IO.FileSystemInfo() = di.GetFileSystemInfos
            Dim entry As IO.FileSystemInfo
            For Each entry In entries
                If (entry.Attributes And FileAttributes.Directory) <> FileAttributes.Directory Then
                    lstFiles.Items.Add(entry.FullName)
                End If
            Next

            Return True 'If this function succeeded

        Catch ex As Exception
            Return False
        End Try
    End Function
    'A function to browse files from a folder and adds them to the list box
    Private Sub btnAddFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFolder.Click
        If FolderBrowserDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            If Directory.Exists(FolderBrowserDialog1.SelectedPath) Then
                If MessageBox.Show("Do you want to include files from its sub-folders too?", "INFORMATION", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    RecursiveSearch(FolderBrowserDialog1.SelectedPath)
                Else
                    SimpleSearch(FolderBrowserDialog1.SelectedPath)
                End If

            End If
            UpdateFileCount()
        Catch ex As Exception
        End Try
    End Sub
    'this sub gets files count
    Sub UpdateFileCount()
        lblFileCount.Text = "Total Files: " & lstFiles.Items.Count
    End Sub
    'this sub gets file(s)
    Private Sub btnAddFiles_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddFiles.Click
        If OpenFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        Try
            For Each file As String In OpenFileDialog1.FileNames
                lstFiles.Items.Add(file)
            Next
            UpdateFileCount()
        Catch ex As Exception
        End Try
    End Sub
    'this sub is used to delete file(s) from list
    Private Sub DeleteFilesFromListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteFilesFromListToolStripMenuItem.Click
        ' Selected items are copied first because removing from Items while walking SelectedItems
        ' would change the collection being enumerated.
        Dim tempfilelist As New ArrayList
        For Each selected As Object In lstFiles.SelectedItems
            tempfilelist.Add(selected)
        Next
        For Each file As Object In tempfilelist
            lstFiles.Items.Remove(file)
        Next
        UpdateFileCount()
    End Sub
    'this sub warpes our main code
    Private Sub btnDoIt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDoIt.Click
        ToolStripStatusLabel1.Text = "Validating..."
        ProgressBar.Visible = True
        ' "*" counts as a valid source extension here, so only empty boxes are rejected.
        If txtExt1.TextLength < 1 Or txtExt2.TextLength < 1 Then
            MessageBox.Show("Please Enter a valid Extension", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ResetForm()
            Exit Sub
        End If
        If lstFiles.Items.Count < 1 Then
            MessageBox.Show("Please select some files", "Error!", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ResetForm()
            Exit Sub
        End If

        ToolStripStatusLabel1.Text = "Renaming..."
        Dim tot As Integer = lstFiles.Items.Count
        Dim progress As Integer = 1
        'changes all files extension to * or specific extension from user input
        If txtExt1.Text = "*" Then
            For Each file As Object In lstFiles.Items
                ' progress starts at 1, so the bar counts the current file as reached; with 4
                ' files it reads 25, 50, 75, 100. VB's / operator makes this a floating
                ' division, and the result is rounded into the Integer Value, so 1 of 3 shows 33.
                ProgressBar.Value = ((progress / tot) * 100)
                Try
                    Dim fileinf As New FileInfo(file)
                    Rename(fileinf.FullName, Path.ChangeExtension(fileinf.FullName, txtExt2.Text))
                Catch ex As Exception
                    ErrorList.Add("Can not change extension of " & file)
                End Try
                progress += 1
            Next

        Else
            For Each file As Object In lstFiles.Items
                ProgressBar.Value = ((progress / tot) * 100)
                Try
                    Dim fileinf As New FileInfo(file)
                    ' The match is exact and case-sensitive, so "txt" does not pick up "a.TXT".
                    ' Files with any other extension are skipped without an error entry.
                    If "." & txtExt1.Text = fileinf.Extension Then
                        Rename(fileinf.FullName, Path.ChangeExtension(fileinf.FullName, txtExt2.Text))
                    End If
                Catch ex As Exception
                    ErrorList.Add("Can not change extension of " & file)
                End Try
                progress += 1
            Next
        End If

        'Updates status
        If ErrorList.Count > 0 Then
            ToolStripStatusLabel1.Text = "Completed with Errors"
            ' ErrorList is a form field, so it is emptied after every run to keep errors from
            ' carrying into the next one.
            ErrorList.Clear()
            MessageBox.Show("Job Completed with few Errors", "SUCCESS!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The list is cleared after every run, whether or not errors occurred.
            ResetForm()
        Else
            ToolStripStatusLabel1.Text = "Completed"
            ErrorList.Clear()
            MessageBox.Show("Job Completed", "SUCCESS!", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ResetForm()
        End If
    End Sub
    'this function quits the app
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        End
    End Sub
    'validates user input text
    Private Sub txtExt1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExt1.TextChanged
        ' Setting Text raises TextChanged again, and the second pass finds no dot and stops. Dots
        ' are stripped because the rename code adds its own leading dot.
        If txtExt1.Text.IndexOf(".") > -1 Then
            txtExt1.Text = Replace(txtExt1.Text, ".", "")
            Console.Write(txtExt1.Text)
        End If

    End Sub
    'validates user input text
    Private Sub txtExt2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtExt2.TextChanged
        If txtExt2.Text.IndexOf(".") > -1 Then
            txtExt2.Text = Replace(txtExt2.Text, ".", "")
            Console.Write(txtExt2.Text)
        ElseIf txtExt2.Text.IndexOf("*") > -1 Then
            txtExt2.Text = Replace(txtExt2.Text, "*", "")
        End If
    End Sub
    'this sub contains initial actions when application runs
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblFileCount.Text = ""
        ToolStripStatusLabel1.Text = "Ready"
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ErrorList.Clear()
        lstFiles.Items.Clear()
    End Sub
    'this sub resets our dialog
    Sub ResetForm()
        lstFiles.Items.Clear()
        UpdateFileCount()
        ProgressBar.Visible = False
        ProgressBar.Value = 0
        ToolStripStatusLabel1.Text = "Ready"
    End Sub
    'Show about Form
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        frmabout.Show()
    End Sub
    'Open my website
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub
    'opens tutorial page
    Private Sub HowToUseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HowToUseToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.sample-host.example/extension-changer")
    End Sub
End Class
