Imports System.IO
Imports System.Reflection
Imports theme_test
Imports Xunit

Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit makes a new class instance for each test, so each test gets its own empty temp folder,
    ''' and Dispose deletes it with everything in it.
    ''' </summary>
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(folder, True)
    End Sub

    Private Shared Function Shown() As Form1
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Answers the next modal file dialog as a user would: types the path and presses Open or Save,
    ' or presses Cancel where no path is given. The dialog opens in the path's folder, as Mono refuses a typed
    ' path while it shows a folder that does not exist (such as a missing ~/Desktop).
    Private Shared Sub Answer(dialog As FileDialog, fileName As String)
        If fileName IsNot Nothing Then dialog.InitialDirectory = Path.GetDirectoryName(fileName)
        ' ShowDialog blocks until the dialog closes, so the answer must be queued before the click
        ' that opens it; the timer's tick then runs inside the dialog's modal message loop.
        Dim answerer As New Timer With {.Interval = 100}
        AddHandler answerer.Tick, Sub()
                                      ' Stopping first makes the handler answer only once, even if
                                      ' the dialog is still up on a later tick.
                                      answerer.Stop()
                                      If fileName Is Nothing Then
                                          ' The dialog's buttons and file name box are private
                                          ' fields, read by name through reflection.
                                          CType(GetType(FileDialog).GetField("cancelButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
                                          Return
                                      End If
                                      CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), ComboBox).Text = fileName
                                      CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(dialog), Button).PerformClick()
                                  End Sub
        answerer.Start()
    End Sub

    Private Function NewPng(name As String) As String
        ' Naming the file after the button gives each icon its own image.
        Dim file = Path.Combine(folder, name & ".png")
        ' A 4 × 4 image lets the preview's size be checked against it later.
        Using image As New Bitmap(4, 4)
            image.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    Private Shared Function ThemeText(form As Form1) As String
        ' themewhole is the private string that holds the whole theme text the form builds.
        Return CStr(GetType(Form1).GetField("themewhole", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form))
    End Function

    <Fact>
    Public Sub Start_ShowsFiveBrowseButtonsPreviewsAndMake()
        Using form = Shown()
            Assert.Equal("velriria Windows Modder 0.2", form.Text)
            For Each button In {form.btncomputericon, form.btnuserfileicon, form.btnnetworkicon, form.btnrecyclebinfull, form.btnrecyclebinempty}
                Assert.Equal("Browse", button.Text)
            Next
            Assert.Null(form.computericonpreview.Image)
            Assert.Equal("Make", form.btnmake.Text)
        End Using
    End Sub

    <Fact>
    Public Sub Browse_PicksImage_RebuildsThemeAndShowsPreview()
        Using form = Shown()
            Dim icons = {
                Tuple.Create(form.btncomputericon, form.computericonsel, form.computericonpreview, "DefaultValue="),
                Tuple.Create(form.btnuserfileicon, form.userfilesiconsel, form.userfileiconpreview, "DefaultValue="),
                Tuple.Create(form.btnnetworkicon, form.networkiconsel, form.networkiconpreview, "DefaultValue="),
                Tuple.Create(form.btnrecyclebinfull, form.recyclebinfulliconsel, form.recyclebinfulliconpreview, "Full="),
                Tuple.Create(form.btnrecyclebinempty, form.recyclebinemptysel, form.recyclebinemptyiconpreview, "Empty=")}
            For Each icon In icons
                ' Cancelling the first dialog must leave the preview empty.
                Answer(icon.Item2, Nothing)
                icon.Item1.PerformClick()
                Assert.Null(icon.Item3.Image)
                Dim png = NewPng(icon.Item1.Name)
                Answer(icon.Item2, png)
                icon.Item1.PerformClick()
                Assert.Equal(png, icon.Item2.FileName)
                ' The key and the chosen path are matched between two line breaks, so the whole
                ' line must match.
                Assert.Contains(Environment.NewLine & icon.Item4 & png & Environment.NewLine, ThemeText(form))
                Assert.Equal(New Size(4, 4), icon.Item3.Image.Size)
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Make_WritesThemeWithTheChosenIconsToTheSavedFile()
        Using form = Shown()
            ' Setting FileName directly picks the icon without opening a dialog; only the save
            ' dialog is answered.
            form.computericonsel.FileName = "/icons/computer.png"
            Dim chosenOne = Path.Combine(folder, "one.theme")
            Answer(form.SaveFileDialog1, chosenOne)
            form.btnmake.PerformClick()
            Dim oneChosen = File.ReadAllLines(chosenOne)
            ' With only the computer icon chosen, the user-file icon and the empty recycle bin
            ' keep their imageres.dll defaults at their fixed line positions.
            Assert.Equal("DefaultValue=/icons/computer.png", oneChosen(6))
            Assert.Equal("DefaultValue=%SystemRoot%\System32\imageres.dll,-123", oneChosen(9))
            Assert.Equal("Empty=%SystemRoot%\System32\imageres.dll,-55", oneChosen(16))
            form.userfilesiconsel.FileName = "/icons/user.png"
            form.networkiconsel.FileName = "/icons/network.png"
            form.recyclebinfulliconsel.FileName = "/icons/full.png"
            form.recyclebinemptysel.FileName = "/icons/empty.png"
            Dim theme = Path.Combine(folder, "my.theme")
            Answer(form.SaveFileDialog1, theme)
            form.btnmake.PerformClick()
            Dim lines = File.ReadAllLines(theme)
            Assert.Equal("[Theme]()", lines(0))
            Assert.Equal("DefaultValue=/icons/computer.png", lines(6))
            Assert.Equal("DefaultValue=/icons/user.png", lines(9))
            Assert.Equal("DefaultValue=/icons/network.png", lines(12))
            Assert.Equal("Full=/icons/full.png", lines(15))
            Assert.Equal("Empty=/icons/empty.png", lines(16))
            ' The saved file matches the built theme text exactly, not just these lines.
            Assert.Equal(ThemeText(form), File.ReadAllText(theme))
        End Using
    End Sub

    <Fact>
    Public Sub GetFileContents_ReturnsText_OrNothingWithTheError()
        ' No Show call is needed, as the file helpers are called directly.
        Using form As New Form1
            Dim file = Path.Combine(folder, "a.txt")
            System.IO.File.WriteAllText(file, "line 1" & vbLf & "line 2")
            Assert.Equal("line 1" & vbLf & "line 2", form.GetFileContents(file))
            ' errInfo is passed by reference and comes back holding the error, which names the
            ' missing file.
            Dim errInfo = ""
            Assert.Null(form.GetFileContents(Path.Combine(folder, "missing.txt"), errInfo))
            Assert.Contains("missing.txt", errInfo)
        End Using
    End Sub

    <Fact>
    Public Sub SaveTextToFile_ReturnsFalseForAPathThatCannotBeWritten()
        Using form As New Form1
            Assert.True(form.SaveTextToFile("x", Path.Combine(folder, "ok.txt")))
            ' The parent folder does not exist, so the write fails and the method returns False
            ' rather than throwing.
            Assert.False(form.SaveTextToFile("x", Path.Combine(folder, "no such folder", "x.txt")))
        End Using
    End Sub
End Class
