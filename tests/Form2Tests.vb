Imports System.IO
Imports System.Reflection
Imports Xunit

' Each test drives the real Form2: shown, its buttons pressed, its dialogs answered on its own thread.
Public Class Form2Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test and disposes it afterwards, so every form a test
    ''' leaves open is closed here; otherwise the next test's Answer could find a stale dialog, and
    ''' the Start test could find a stale Form2. ToArray takes a snapshot first, because closing a
    ''' form removes it from OpenForms during the loop.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        For Each form In Application.OpenForms.Cast(Of Form)().ToArray()
            form.Close()
        Next
    End Sub

    ''' <summary>
    ''' Creates a fresh, uniquely named temp folder. Each name's parent directories are created
    ''' first. A name ending in "/" stays only a directory. Any other name becomes an empty file.
    ''' For example, "000/tr.bat" yields the directory 000 holding an empty tr.bat, while "000/"
    ''' yields just 000.
    ''' </summary>
    Private Shared Function NewFolder(ParamArray files As String()) As String
        Dim folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        For Each name In files
            Directory.CreateDirectory(Path.GetDirectoryName(Path.Combine(folder, name)))
            If Not name.EndsWith("/") Then File.WriteAllText(Path.Combine(folder, name), "")
        Next
        Return folder
    End Function

    ''' <summary>
    ''' Pumps the message loop once after Show, so the form's pending startup messages are handled
    ''' before a test touches its controls.
    ''' </summary>
    Private Shared Function Shown() As Form2
        Dim form As New Form2
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Presses the button with this text on the next dialog that opens over Form2, and returns that dialog's title.
    Private Shared Function Answer(press As Action, buttonText As String) As String
        Dim title As String = Nothing
        ' A WinForms Timer ticks on the UI thread, so it only fires while a message loop runs,
        ' such as the modal loop that press starts.
        Dim timer As New Timer With {.Interval = 300}
        AddHandler timer.Tick, Sub()
                                   ' Form2 itself is skipped, and the first button with the wanted
                                   ' text on any other open form is clicked. The timer stops first
                                   ' so it cannot fire again while the dialog closes. The title is
                                   ' read before the click, while the dialog is still open.
                                   For Each dialog As Form In Application.OpenForms
                                       If TypeOf dialog Is Form2 Then Continue For
                                       For Each button In dialog.Controls.OfType(Of Button)()
                                           If button.Text = buttonText Then
                                               timer.Stop()
                                               title = dialog.Text
                                               button.PerformClick()
                                               Return
                                           End If
                                       Next
                                   Next
                               End Sub
        ' press blocks until its handler returns. If no matching button was clicked by then, title
        ' is still Nothing; the tests rely on this to prove that no dialog appeared.
        timer.Start()
        press()
        timer.Dispose()
        Return title
    End Function

    Private Shared Sub Pick(form As Form2, folder As String, Optional buttonText As String = "OK")
        ' The browser dialog starts at this folder, so pressing OK selects it; passing "Cancel"
        ' instead exercises the path where no folder is chosen.
        form.FolderBrowserDialog1.SelectedPath = folder
        Answer(AddressOf form.Button1.PerformClick, buttonText)
    End Sub

    Private Shared Sub Raise(form As Form2, handler As String, x As Integer, y As Integer)
        ' The mouse handlers are protected members of Control, so reflection invokes them on the
        ' form directly. The arguments give the left button, one click, client coordinates (x, y)
        ' and no wheel delta.
        GetType(Control).GetMethod(handler, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(form, {New MouseEventArgs(MouseButtons.Left, 1, x, y, 0)})
    End Sub

    <Fact>
    Public Sub StartOpensForm2FadedInWithOnlyTheLabelSecAndIptal()
        ' The timer polls every 100 ms for the Form2 the application opens. It waits until Opacity
        ' reaches 1 (fully faded in), or 50 ticks (about 5 s) have passed. It then records the
        ' controls' visibility and closes the form, which ends the Run call below.
        Dim opened As Form2 = Nothing, ticks = 0, seen As Object() = Nothing
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ticks += 1
                                   opened = Application.OpenForms.OfType(Of Form2)().FirstOrDefault()
                                   If opened IsNot Nothing AndAlso (opened.Opacity = 1 OrElse ticks = 50) Then
                                       timer.Stop()
                                       seen = {opened.Opacity, opened.TextBox2.Visible, opened.Button4.Visible, opened.Button2.Visible, opened.ProgressBar1.Visible, opened.TextBox1.Visible, opened.Label1.Visible, opened.Button1.Visible, opened.Button3.Visible}
                                       opened.Close()
                                   End If
                               End Sub
        timer.Start()
        Call New My.MyApplication().Run({})
        ' In the order of seen: Opacity is 1.0; TextBox2, Button4, Button2, ProgressBar1 and
        ' TextBox1 are hidden; Label1, Button1 and Button3 are shown.
        Assert.Equal({1.0, False, False, False, False, False, True, True, True}, seen)
        Assert.Equal(FormBorderStyle.None, opened.FormBorderStyle)
        Assert.NotNull(opened.BackgroundImage)
    End Sub

    <Fact>
    Public Sub DraggingWithTheLeftButtonMovesTheFormUntilReleased()
        Dim form = Shown()
        form.Location = New Point(100, 100)
        Raise(form, "OnMouseDown", 10, 10)
        ' Pressing at (10,10) and moving to (15,12) is a shift of (5,2), so (100,100) becomes
        ' (105,102).
        Raise(form, "OnMouseMove", 15, 12)
        Assert.Equal(New Point(105, 102), form.Location)
        Raise(form, "OnMouseUp", 15, 12)
        ' After the button is released, a further move must leave the form where it is.
        Raise(form, "OnMouseMove", 40, 40)
        Assert.Equal(New Point(105, 102), form.Location)
    End Sub

    <Fact>
    Public Sub PickingAFolderListsItsFilesAndShowsKur()
        Dim folder = NewFolder("game.exe", "readme.txt")
        Dim form = Shown()
        Pick(form, folder)
        Assert.Equal(folder, form.TextBox1.Text)
        ' The list is sorted before comparing, because file enumeration order is not guaranteed.
        Assert.Equal({"game.exe", "readme.txt"}, form.ListBox1.Items.Cast(Of String)().OrderBy(Function(name) name))
        Assert.Equal("Lütfen Kur Butonuna basın!", form.Label1.Text)
        Assert.Equal({False, True, True}, {form.Button1.Visible, form.Button2.Visible, form.TextBox1.Visible})
    End Sub

    <Fact>
    Public Sub AnEmptyFolderKeepsSecAndACancelledDialogChangesNothing()
        Dim form = Shown()
        ' Cancelling leaves the path empty and Kur hidden. A second pick of an empty folder,
        ' accepted with OK, lists nothing and keeps Sec visible.
        Pick(form, NewFolder(), "Cancel")
        Assert.Equal({"", False, True}, {form.TextBox1.Text, form.Button2.Visible, form.Button1.Visible})
        Pick(form, NewFolder())
        Assert.Empty(form.ListBox1.Items)
        Assert.True(form.Button1.Visible)
    End Sub

    <Fact>
    Public Sub KurWithoutGameExeWarnsAndShowsIptal()
        Dim form = Shown()
        ' Only "Game.exe" with a capital G is present, and Kur treats this folder as lacking
        ' game.exe, so it warns with a dialog titled "Uyarı".
        Pick(form, NewFolder("Game.exe"))
        Assert.Equal("Uyarı", Answer(AddressOf form.Button2.PerformClick, "OK"))
        Assert.Equal("Yanlış dizin!", form.Label1.Text)
        Assert.Equal({False, False, True}, {form.TextBox1.Visible, form.Button2.Visible, form.Button3.Visible})
    End Sub

    <Fact>
    Public Sub KurWritesTheResourcesIntoTheGameFolder()
        ' The "000/" entry creates just the empty 000 directory. tr.bat is not made executable
        ' here, so the written files stay in place and can be compared byte for byte with the
        ' resources.
        Dim folder = NewFolder("game.exe", "000/")
        Dim form = Shown()
        Pick(form, folder)
        Assert.NotEqual("Uyarı", Answer(AddressOf form.Button2.PerformClick, "OK"))
        Dim written = {
            ("quickbms_4gb_files.exe", My.Resources.quickbms), ("en.pak", My.Resources.en), ("tr.bat", My.Resources.yenis), ("sherlock.bms", My.Resources.sherlock),
            ("texture/export/barnes.dds", My.Resources.barnes), ("texture/export/barnes-s.dds", My.Resources.barnes_s),
            ("texture/export/golden_lion_ms_h4.dds", My.Resources.golden_lion_ms_h4), ("texture/export/golden_lion_ms_h4-s.dds", My.Resources.golden_lion_ms_h4_s),
            ("texture/export/item_gazety.dds", My.Resources.item_gazety), ("texture/export/nomera.dds", My.Resources.nomera),
            ("texture/export/nomera-n2.dds", My.Resources.nomera_n2), ("texture/export/nomera-s.dds", My.Resources.nomera_s),
            ("texture/ui/font1.png", My.Resources.font1), ("texture/ui/ui_items.dds", My.Resources.ui_items)}
        For Each file In written
            Assert.Equal(file.Item2, IO.File.ReadAllBytes(Path.Combine(folder, "000", file.Item1)))
        Next
        Assert.False(form.Button2.Visible)
    End Sub

    <Fact>
    Public Sub KurRemovesAllButEnPakOnceTrBatHasRunAndShowsCikis()
        ' A tr.bat that is already executable keeps its mode when Kur rewrites it, so Mono can start it.
        Dim folder = NewFolder("game.exe", "000/tr.bat")
        ' chmod needs a Unix-like system, and WaitForExit makes sure the mode is set before Kur
        ' rewrites the file.
        Process.Start("chmod", "+x " & Path.Combine(folder, "000", "tr.bat")).WaitForExit()
        Dim form = Shown()
        Pick(form, folder)
        Assert.Null(Answer(AddressOf form.Button2.PerformClick, "OK"))
        ' Once tr.bat has run, en.pak is the only entry left in 000.
        Assert.Equal({"en.pak"}, Directory.GetFileSystemEntries(Path.Combine(folder, "000")).Select(AddressOf Path.GetFileName))
        Assert.Equal({"Kurulum Sonlandı...", 100, True}, {form.Label1.Text, form.ProgressBar1.Value, form.Button4.Visible})
    End Sub

    <Fact>
    Public Sub KurIntoAGameFolderWithout000StopsShowsTheErrorAndIptalAndWritesNothing()
        ' With no 000 directory, Kur shows a dialog titled "Hata", writes nothing, stops the
        ' progress bar at 25 and shows İptal.
        Dim folder = NewFolder("game.exe")
        Dim form = Shown()
        Pick(form, folder)
        Assert.Equal("Hata", Answer(AddressOf form.Button2.PerformClick, "OK"))
        Assert.Equal({"game.exe"}, Directory.GetFileSystemEntries(folder).Select(AddressOf Path.GetFileName))
        Assert.Equal(25, form.ProgressBar1.Value)
        Assert.True(form.Button3.Visible)
    End Sub

    <Fact>
    Public Sub IptalAndCikisCloseTheProgram()
        Dim form = Shown()
        form.Button3.PerformClick()
        Assert.True(form.IsDisposed)
        form = Shown()
        ' PerformClick does nothing on a hidden button, so Çıkış is made visible first.
        form.Button4.Visible = True
        form.Button4.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub
End Class
