''' <summary>
''' Builds the text of a Windows theme file in memory and writes it to a path the user picks. Each
''' of the five icon buttons opens its own file dialog. On OK it rebuilds the text through settheme
''' and shows the picked file in a preview box. The make button calls settheme once more before
''' asking where to save, so the saved text always reflects every dialog's current FileName. The
''' icon fields and themewhole are shared state that only settheme rewrites, and the other members
''' read them only after settheme has run.
''' </summary>
Public Class Form1
    ''' <summary>
    ''' Holds the last text built by settheme. It is Nothing until settheme first runs, which is why
    ''' btnmake_Click calls settheme before reading it.
    ''' </summary>
    Dim themewhole As String
    ''' <summary>
    ''' The defaults use the "file,-resourceId" form, pointing at icons inside a system DLL.
    ''' settheme overwrites each one whose dialog holds a chosen file.
    ''' </summary>
    Dim computericon As String = "%SystemRoot%\System32\imageres.dll,-109"
    Dim userfilesicon As String = "%SystemRoot%\System32\imageres.dll,-123"
    Dim networkicon As String = "%SystemRoot%\System32\imageres.dll,-25"
    Dim recyclebinfullicon As String = "%SystemRoot%\System32\imageres.dll,-54"
    Dim recyclebinemptyicon As String = "%SystemRoot%\System32\imageres.dll,-55"
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
    ''' <summary>
    ''' Reads the whole file at FullPath as one string. On any exception the message goes into
    ''' ErrInfo and execution falls off the end, so the result is Nothing rather than an empty
    ''' string.
    ''' </summary>
    Function GetFileContents(ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As String
        Dim strContents As String
        Dim objReader As System.IO.StreamReader
        Try

            objReader = New System.IO.StreamReader(FullPath)

            strContents = objReader.ReadToEnd()

            objReader.Close()


            Return strContents
        Catch Ex As Exception
            ErrInfo = Ex.Message
        End Try

    End Function
    ''' <summary>
    ''' StreamWriter opened on a path replaces any existing content. The result is True only when
    ''' the create, write and close steps all succeed; otherwise ErrInfo gets the exception message
    ''' and the result stays False.
    ''' </summary>
    Function SaveTextToFile(ByVal strData As String, ByVal FullPath As String, Optional ByRef ErrInfo As String = "") As Boolean
        Dim bAns As Boolean = False
        Dim objWriter As System.IO.StreamWriter
        Try
            objWriter = New System.IO.StreamWriter(FullPath)

            objWriter.Write(strData)

            objWriter.Close()

            ' This is set only after Close, so an error raised while flushing on close still
            ' yields False.
            bAns = True
        Catch Ex As Exception
            ErrInfo = Ex.Message

        End Try
        Return bAns
    End Function
    Private Sub btnmake_Click(sender As Object, e As EventArgs) Handles btnmake.Click
        ' Rebuilding first means a theme can be saved without clicking any icon button, in which
        ' case the declared defaults fill all five icon entries.
        settheme()
        ' A cancelled save dialog leaves themewhole rebuilt but writes nothing.
        If SaveFileDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim errinfo As String = ""
        ' errinfo is passed ByRef so that SaveTextToFile can hand the failure message back for
        ' display.
        If Not SaveTextToFile(themewhole, SaveFileDialog1.FileName, errinfo) Then MsgBox(errinfo)
    End Sub

    ''' <summary>
    ''' Rebuilds the whole theme text from the five dialogs' current FileName values. A dialog
    ''' with no chosen file leaves its icon at the default declared above.
    ''' </summary>
    Private Sub settheme()

        ' A chosen file is stored as a plain path without a ",-id" suffix. For example, picking
        ' C:\icons\pc.ico makes the computer entry read "DefaultValue=C:\icons\pc.ico". A field is
        ' never reset once overwritten.
        If computericonsel.FileName <> "" Then computericon = computericonsel.FileName
        If userfilesiconsel.FileName <> "" Then userfilesicon = userfilesiconsel.FileName
        If networkiconsel.FileName <> "" Then networkicon = networkiconsel.FileName
        If recyclebinfulliconsel.FileName <> "" Then recyclebinfullicon = recyclebinfulliconsel.FileName
        If recyclebinemptysel.FileName <> "" Then recyclebinemptyicon = recyclebinemptysel.FileName
        ' Only the five icon values vary; every other line is constant. Lines are joined with
        ' Environment.NewLine in a fixed section order, and no newline follows the final
        ' SchemeName line.
        themewhole = "[Theme]()" & Environment.NewLine & "; Windows 7 - IDS_THEME_DISPLAYNAME_AERO" & Environment.NewLine & "DisplayName=@%SystemRoot%\System32\themeui.dll,-2013" & Environment.NewLine & "SetLogonBackground = 0" & Environment.NewLine & "; Computer - SHIDI_SERVER" & Environment.NewLine & "[CLSID\{20D04FE0-3AEA-1069-A2D8-08002B30309D}\DefaultIcon]" & Environment.NewLine & "DefaultValue=" & computericon & Environment.NewLine & "; UsersFiles - SHIDI_USERFILES" & Environment.NewLine & "[CLSID\{59031A47-3F72-44A7-89C5-5595FE6B30EE}\DefaultIcon]" & Environment.NewLine & "DefaultValue=" & userfilesicon & Environment.NewLine & "; Network - SHIDI_MYNETWORK" & Environment.NewLine & "[CLSID\{F02C1A0D-BE21-4350-88B0-7367FC96EF3C}\DefaultIcon]" & Environment.NewLine & "DefaultValue=" & networkicon & Environment.NewLine & "; Recycle Bin - SHIDI_RECYCLERFULL SHIDI_RECYCLER" & Environment.NewLine & "[CLSID\{645FF040-5081-101B-9F08-00AA002F954E}\DefaultIcon]" & Environment.NewLine & "Full=" & recyclebinfullicon & Environment.NewLine & "Empty=" & recyclebinemptyicon & Environment.NewLine & "[Control Panel\Cursors]" & Environment.NewLine & "AppStarting=%SystemRoot%\cursors\aero_working.ani" & Environment.NewLine & "Arrow=%SystemRoot%\cursors\aero_arrow.cur" & Environment.NewLine & "Crosshair=" & Environment.NewLine & "Hand=%SystemRoot%\cursors\aero_link.cur" & Environment.NewLine & "Help=%SystemRoot%\cursors\aero_helpsel.cur" & Environment.NewLine & "IBeam=" & Environment.NewLine & "No=%SystemRoot%\cursors\aero_unavail.cur" & Environment.NewLine & "NWPen=%SystemRoot%\cursors\aero_pen.cur" & Environment.NewLine & "SizeAll=%SystemRoot%\cursors\aero_move.cur" & Environment.NewLine & "SizeNESW=%SystemRoot%\cursors\aero_nesw.cur" & Environment.NewLine & "SizeNS=%SystemRoot%\cursors\aero_ns.cur" & Environment.NewLine & "SizeNWSE=%SystemRoot%\cursors\aero_nwse.cur" & Environment.NewLine & "SizeWE=%SystemRoot%\cursors\aero_ew.cur" & Environment.NewLine & "UpArrow=%SystemRoot%\cursors\aero_up.cur" & Environment.NewLine & "Wait=%SystemRoot%\cursors\aero_busy.ani" & Environment.NewLine & "DefaultValue=Windows Aero" & Environment.NewLine & "DefaultValue.MUI=@main.cpl,-1020" & Environment.NewLine & "[Control Panel\Desktop]" & Environment.NewLine & "Wallpaper=%SystemRoot%\web\wallpaper\Windows\img0.jpg" & Environment.NewLine & "TileWallpaper = 0" & Environment.NewLine & "WallpaperStyle = 10" & Environment.NewLine & "Pattern=" & Environment.NewLine & "[VisualStyles]()" & Environment.NewLine & "Path=%ResourceDir%\Themes\Aero\Aero.msstyles" & Environment.NewLine & "ColorStyle = NormalColor" & Environment.NewLine & "Size = NormalSize" & Environment.NewLine & "ColorizationColor=0x6B74B8FC" & Environment.NewLine & "Transparency = 1" & Environment.NewLine & "[boot]()" & Environment.NewLine & "SCRNSAVE.EXE=" & Environment.NewLine & "[MasterThemeSelector]()" & Environment.NewLine & "MTSM = DABJDKT" & Environment.NewLine & "[Sounds]()" & Environment.NewLine & _
            "; IDS_SCHEME_DEFAULT" & Environment.NewLine & "SchemeName=@%SystemRoot%\System32\mmres.dll,-800"

    End Sub

    Private Sub btncomputericon_Click(sender As Object, e As EventArgs) Handles btncomputericon.Click
        ' Cancel exits before settheme, so the theme text and the preview stay as they were.
        If computericonsel.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' settheme re-reads all five dialogs, not just this one, so the text stays consistent with
        ' every earlier choice.
        settheme()
        ' Image.FromFile throws if the chosen file is not an image format it can decode, so the
        ' preview and the text can both be affected only after settheme has already run.
        computericonpreview.Image = Image.FromFile(computericonsel.FileName)

    End Sub

    Private Sub btnuserfileicon_Click(sender As Object, e As EventArgs) Handles btnuserfileicon.Click
        ' The user-files icon follows the same steps: choose, rebuild, then preview.
        If userfilesiconsel.ShowDialog() <> DialogResult.OK Then Exit Sub
        settheme()
        userfileiconpreview.Image = Image.FromFile(userfilesiconsel.FileName)
    End Sub

    Private Sub btnnetworkicon_Click(sender As Object, e As EventArgs) Handles btnnetworkicon.Click
        ' The network icon follows the same steps: choose, rebuild, then preview.
        If networkiconsel.ShowDialog() <> DialogResult.OK Then Exit Sub
        settheme()
        networkiconpreview.Image = Image.FromFile(networkiconsel.FileName)
    End Sub

    Private Sub btnrecyclebinfull_Click(sender As Object, e As EventArgs) Handles btnrecyclebinfull.Click
        ' The full recycle bin icon feeds the "Full=" line of the recycle bin section.
        If recyclebinfulliconsel.ShowDialog() <> DialogResult.OK Then Exit Sub
        settheme()
        recyclebinfulliconpreview.Image = Image.FromFile(recyclebinfulliconsel.FileName)
    End Sub

    Private Sub btnrecyclebinempty_Click(sender As Object, e As EventArgs) Handles btnrecyclebinempty.Click
        ' The empty recycle bin icon feeds the "Empty=" line of that same section.
        If recyclebinemptysel.ShowDialog() <> DialogResult.OK Then Exit Sub
        settheme()
        recyclebinemptyiconpreview.Image = Image.FromFile(recyclebinemptysel.FileName)
    End Sub
End Class
