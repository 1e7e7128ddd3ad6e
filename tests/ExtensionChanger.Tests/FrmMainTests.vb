''' <summary>
''' Uses the main window as a person would: its buttons and menu items are clicked, and each
''' modal window that opens (message box, file or folder dialog) is answered in turn by
''' clicking one of its buttons.
''' </summary>
Public Class FrmMainTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own folder under the temp directory, because xUnit builds a new instance
    ''' of the class for every test; the GUID in "N" form keeps concurrent runs apart.
    ''' </summary>
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), "ExtensionChanger.Tests-" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' Set by Run, or by the timer in StartOpensAnEmptyReadyWindow; AnswerModal reads its status
    ''' label, so it must be set before any modal window appears.
    ''' </summary>
    Private form As ExtensionChanger.frmmain
    'button to click, and the text to type as file name, for each modal window in turn
    Private ReadOnly answers As New Queue(Of String())
    'modal windows answered that are still open; a dialog's window is used again, even at once
    Private ReadOnly answered As New HashSet(Of Form)
    'caption of each modal window answered, with the status shown behind it
    Private ReadOnly seen As New List(Of String)

    ''' <summary>
    ''' CreateDirectory makes both the test folder and its "old.txt" subfolder; each file then holds
    ''' its own name, so d.txt lies one level down in a folder named like a file.
    ''' </summary>
    Public Sub New()
        Directory.CreateDirectory(Path.Combine(folder, "old.txt"))
        For Each name As String In {"a.txt", "b.log", "c.txt", Path.Combine("old.txt", "d.txt")}
            File.WriteAllText(Path.Combine(folder, name), name)
        Next
    End Sub

    ''' <summary>
    ''' Deletes the folder and everything the test renamed or created inside it.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    'runs the body on a UI thread of its own, with the main window shown
    Private Sub Run(ByVal body As Action, Optional ByVal showMain As Boolean = True)
        ' An exception on the UI thread cannot reach xUnit directly, so it is kept here and
        ' rethrown on the test thread.
        Dim failure As Exception = Nothing
        ' WinForms needs a thread with a message loop; while a modal window is up its own loop
        ' pumps messages, so the poll timer keeps ticking even though PerformClick is blocked.
        Dim ui As New Threading.Thread(
            Sub()
                Try
                    ' Ticks run on this thread only when some message loop pumps, which means
                    ' during a modal window or Application.Run, never while the body runs plain
                    ' code.
                    Using poll As New Timer With {.Interval = 50}
                        AddHandler poll.Tick, AddressOf AnswerModal
                        poll.Start()
                        If showMain Then
                            form = New ExtensionChanger.frmmain
                            form.Show()
                        End If
                        body()
                    End Using
                Catch ex As Exception
                    failure = ex
                Finally
                    ' Closes the main window even after a failed assertion, so the thread can end
                    ' and Join returns.
                    If form IsNot Nothing Then form.Close()
                End Try
            End Sub)
        ' Common dialogs and drag and drop data objects need a single-threaded apartment.
        ui.SetApartmentState(Threading.ApartmentState.STA)
        ' A thread still stuck after the timeout then cannot keep the test process alive.
        ui.IsBackground = True
        ui.Start()
        ' On timeout the message lists the captions answered so far, pointing at the window that
        ' was never answered.
        If Not ui.Join(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException(String.Join(", ", seen))
        ' Rethrows with the original stack trace, so a failed Assert reports where it failed
        ' inside the body.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub AnswerModal(ByVal sender As Object, ByVal e As EventArgs)
        ' A snapshot is taken because answering a window closes it and changes OpenForms during
        ' the loop.
        For Each open As Form In Application.OpenForms.Cast(Of Form)().ToList()
            ' Add returns False for a window already answered, so each showing gets exactly one
            ' answer per queue entry.
            If open.Modal AndAlso open.Visible AndAlso answered.Add(open) Then
                AddHandler open.VisibleChanged, Sub(shut, args) answered.Remove(DirectCast(shut, Form))
                ' Entries look like "INFORMATION: Ready", the caption followed by the status the
                ' main window showed at that moment.
                seen.Add(open.Text & ": " & form.ToolStripStatusLabel1.Text)
                If answers.Count = 0 Then
                    'a window no test looks for is shut, and seen shows it
                    open.DialogResult = DialogResult.Cancel
                    Continue For
                End If
                ' Element 0 is the button text to click and element 1, if present, is what to type
                ' as the file name.
                Dim answer As String() = answers.Dequeue()
                If answer.Length > 1 Then
                    ' The editable combo box is taken as the file-name box; typing """a.txt""
                    ' ""b.log""" picks both files at once.
                    open.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = answer(1)
                End If
                ' First throws if the window has no button with that exact text.
                open.Controls.OfType(Of Button)().First(Function(b) b.Text = answer(0)).PerformClick()
            End If
        Next
    End Sub

    Private Function Listed() As String()
        Return form.lstFiles.Items.Cast(Of String)().ToArray()
    End Function

    Private Function InFolder(ByVal ParamArray names As String()) As String()
        Return names.Select(Function(n) Path.Combine(folder, n)).ToArray()
    End Function

    'drops the paths onto the list through its own drag and drop handling
    Private Function Drop(ByVal ParamArray paths As String()) As DragDropEffects
        ' No keys held, position 0,0, every effect allowed and none chosen yet; the handlers
        ' decide the effect.
        Dim args As New DragEventArgs(New DataObject(DataFormats.FileDrop, paths), 0, 0, 0, DragDropEffects.All, DragDropEffects.None)
        ' OnDragEnter and OnDragDrop are protected, so reflection raises the DragEnter and
        ' DragDrop events with the same args, as a real drop would.
        For Each handler As String In {"OnDragEnter", "OnDragDrop"}
            GetType(Control).GetMethod(handler, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form.lstFiles, {args})
        Next
        Return args.Effect
    End Function

    <Fact>
    Public Sub StartOpensAnEmptyReadyWindow()
        Dim state As String = Nothing
        Run(Sub()
                ' Fires once after 500 ms inside the application's own message loop, inspects the
                ' window and closes it; the test relies on that close to end the run.
                Dim look As New Timer With {.Interval = 500}
                AddHandler look.Tick,
                    Sub()
                        look.Stop()
                        ' Single fails unless the application opened exactly one main window.
                        form = Application.OpenForms.OfType(Of ExtensionChanger.frmmain)().Single()
                        state = form.Text & "|" & form.ToolStripStatusLabel1.Text & "|" & form.lstFiles.Items.Count & "|" & form.ProgressBar.Visible
                        form.Close()
                    End Sub
                look.Start()
                ' With showMain False no window is made by Run, so the one checked is what the
                ' application's own startup creates.
                ExtensionChanger.My.Application.Run(New String() {})
            End Sub, showMain:=False)
        ' Expects title, status "Ready", no listed files and a hidden progress bar.
        Assert.Equal("Extension Changer|Ready|0|False", state)
    End Sub

    <Fact>
    Public Sub AddFilesListsEveryChosenFile()
        Run(Sub()
                ' Typed names are relative, so the dialog must start in the test folder.
                form.OpenFileDialog1.InitialDirectory = folder
                answers.Enqueue({"Open", """a.txt"" ""b.log"""})
                form.btnAddFiles.PerformClick()
                Assert.Equal(InFolder("a.txt", "b.log"), Listed())
                Assert.Equal("Total Files: 2", form.lblFileCount.Text)

                'a cancelled dialog adds nothing
                answers.Enqueue({"Cancel"})
                form.btnAddFiles.PerformClick()
                Assert.Equal(InFolder("a.txt", "b.log"), Listed())
            End Sub)
    End Sub

    <Fact>
    Public Sub AddFolderListsItsFilesOrAllBelowIt()
        Run(Sub()
                form.FolderBrowserDialog1.SelectedPath = folder
                answers.Enqueue({"OK"})
                answers.Enqueue({"No"})
                form.btnAddFolder.PerformClick()
                ' Order is not checked, only which files are listed.
                Assert.Equal(InFolder("a.txt", "b.log", "c.txt"), Listed().OrderBy(Function(p) p))
                Assert.Equal("Total Files: 3", form.lblFileCount.Text)

                ' After clearing, the Yes run gives 4 rather than 3 + 4 = 7, so the count follows
                ' the list's contents.
                form.lstFiles.Items.Clear()
                answers.Enqueue({"OK"})
                answers.Enqueue({"Yes"})
                form.btnAddFolder.PerformClick()
                Assert.Contains(Path.Combine(folder, "old.txt", "d.txt"), Listed())
                Assert.Equal("Total Files: 4", form.lblFileCount.Text)

                'a cancelled dialog adds nothing
                answers.Enqueue({"Cancel"})
                form.btnAddFolder.PerformClick()
                Assert.Equal("Total Files: 4", form.lblFileCount.Text)
            End Sub)
        ' The last click shows only the folder browser: after a cancel no question is asked.
        Assert.Equal({"Browse For Folder: Ready", "INFORMATION: Ready", "Browse For Folder: Ready", "INFORMATION: Ready", "Browse For Folder: Ready"}, seen)
    End Sub

    <Fact>
    Public Sub DropListsFilesAndAsksAboutAFolder()
        Run(Sub()
                answers.Enqueue({"No"})
                ' Dropping d.txt lists it directly; dropping the folder asks once, and No adds
                ' only a, b and c, so four entries result.
                Assert.Equal(DragDropEffects.All, Drop(Path.Combine(folder, "old.txt", "d.txt"), folder))
                Assert.Equal(InFolder("a.txt", "b.log", "c.txt", Path.Combine("old.txt", "d.txt")), Listed().OrderBy(Function(p) p))
                Assert.Equal("Total Files: 4", form.lblFileCount.Text)
            End Sub)
        Assert.Equal({"INFORMATION: Ready"}, seen)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedEntries()
        Run(Sub()
                Drop(InFolder("a.txt", "b.log", "c.txt"))
                ' Selecting rows 0 and 2 of a, b, c leaves b.log alone.
                form.lstFiles.SetSelected(0, True)
                form.lstFiles.SetSelected(2, True)
                form.DeleteFilesFromListToolStripMenuItem.PerformClick()
                Assert.Equal(InFolder("b.log"), Listed())
                Assert.Equal("Total Files: 1", form.lblFileCount.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub DoItChangesOneExtensionOrAll()
        Run(Sub()
                'a folder named like the extension keeps its name
                Drop(InFolder("a.txt", "b.log", "c.txt", Path.Combine("old.txt", "d.txt")))
                form.txtExt1.Text = "txt"
                form.txtExt2.Text = "md"
                answers.Enqueue({"OK"})
                form.btnDoIt.PerformClick()
                ' a and c become .md, b.log is untouched, and the subfolder old.txt keeps its name
                ' while d.txt inside it is renamed.
                Assert.Equal(InFolder("a.md", "b.log", "c.md"), Directory.GetFiles(folder).OrderBy(Function(p) p))
                Assert.True(File.Exists(Path.Combine(folder, "old.txt", "d.md")))
                Assert.Empty(Listed())
                Assert.Equal("Ready", form.ToolStripStatusLabel1.Text)

                'a file with no extension gets one
                File.WriteAllText(Path.Combine(folder, "e"), "e")
                Drop(InFolder("a.md", "b.log", "e"))
                ' "*" matches any extension, even none: a.md, b.log and e all become .bak, while
                ' c.md, not listed, stays.
                form.txtExt1.Text = "*"
                form.txtExt2.Text = "bak"
                answers.Enqueue({"OK"})
                form.btnDoIt.PerformClick()
                Assert.Equal(InFolder("a.bak", "b.bak", "c.md", "e.bak"), Directory.GetFiles(folder).OrderBy(Function(p) p))
            End Sub)
        Assert.Equal({"SUCCESS!: Completed", "SUCCESS!: Completed"}, seen)
    End Sub

    <Fact>
    Public Sub DoItReportsWhatItCannotDo()
        Run(Sub()
                'an empty box
                Drop(InFolder("a.txt"))
                form.txtExt2.Text = ""
                answers.Enqueue({"OK"})
                form.btnDoIt.PerformClick()

                'an empty list
                form.txtExt2.Text = "md"
                answers.Enqueue({"OK"})
                form.btnDoIt.PerformClick()
                ' a.txt is still there, so neither refused run renamed anything.
                Assert.True(File.Exists(Path.Combine(folder, "a.txt")))

                'a listed file that is not there
                Drop(InFolder("gone.txt", "c.txt"))
                answers.Enqueue({"OK"})
                form.btnDoIt.PerformClick()
                ' The missing file is reported, yet the run goes on and renames c.txt.
                Assert.True(File.Exists(Path.Combine(folder, "c.md")))
                Assert.Equal("Ready", form.ToolStripStatusLabel1.Text)
            End Sub)
        ' Both refusals appear while the status reads "Validating...", before any renaming starts.
        Assert.Equal({"Error!: Validating...", "Error!: Validating...", "SUCCESS!: Completed with Errors"}, seen)
    End Sub

    <Fact>
    Public Sub ExtensionBoxesDropDotsAndTheSecondBoxDropsStars()
        Run(Sub()
                ' Dots are removed anywhere in the text, not only at the start: ".t.xt" becomes
                ' "txt".
                form.txtExt1.Text = ".t.xt"
                form.txtExt2.Text = "*.md"
                Assert.Equal("txt", form.txtExt1.Text)
                Assert.Equal("md", form.txtExt2.Text)
                ' Only the second box removes "*", so the first can still ask for every extension.
                form.txtExt1.Text = "*"
                Assert.Equal("*", form.txtExt1.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutOpensAndCloses()
        Run(Sub()
                ' The click is expected to return with the window still open, so it is not shown
                ' as a modal window.
                form.AboutToolStripMenuItem.PerformClick()
                Dim about = Application.OpenForms.OfType(Of ExtensionChanger.frmabout)().Single()
                Assert.True(about.Visible)
                ' The label is filled from the application's title when the window loads.
                Assert.Equal("Extension Changer", about.lblTitle.Text)
                about.btnOK.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of ExtensionChanger.frmabout)())
            End Sub)
    End Sub

End Class
