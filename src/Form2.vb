' Installs files into a user-chosen game folder from a draggable window that fades in. Button1
' lists the chosen folder's files in ListBox1 and reveals Button2. Button2 checks that list for
' game.exe, then writes embedded resources into the folder's "000" subfolder, runs the extracted
' tr.bat hidden, waits for it to finish, and deletes the helper files and the texture folder.
' ListBox1 and TextBox1 carry the folder between the two clicks, so Button2 depends on Button1
' having run first. Button3 and Button4 close the form after a failure or after success.
Imports System.IO
Public Class Form2
    Dim IsDraggingForm As Boolean = False
    ''' <summary>
    ''' Cursor position inside the form, in client coordinates, at the moment the left button went
    ''' down.
    ''' </summary>
    Dim MousePos As Point = New Point(0, 0)

    Private Sub Form2_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsDraggingForm = True
            MousePos = e.Location
        End If
    End Sub

    Private Sub Form2_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseUp
        If e.Button = Windows.Forms.MouseButtons.Left Then
            IsDraggingForm = False
        End If
    End Sub

    Private Sub Form2_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles Me.MouseMove
        If IsDraggingForm Then
            ' Adds the cursor's drift from the grab point to the form position. Grabbing at
            ' (10,10) and moving to (15,12) shifts the form by (5,2), which puts the cursor back
            ' at (10,10) relative to the form.
            Me.Location = Me.Location + (e.Location - MousePos)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Any error jumps to the end of the handler, which shows it.
        On Error GoTo hata
        If (Windows.Forms.DialogResult.OK = FolderBrowserDialog1.ShowDialog()) Then
            TextBox1.Text = FolderBrowserDialog1.SelectedPath
            ' Dir with a pattern returns the first matching file name, and each later Dir() call
            ' returns the next one, ending with an empty string. Subfolders are not listed.
            Dim dosyaAdi As String = Dir(FolderBrowserDialog1.SelectedPath & "\*.*")
            Button2.Visible = True
            TextBox1.Visible = True
            While (dosyaAdi <> "")
                ListBox1.Items.Add(dosyaAdi)
                dosyaAdi = Dir()
                ' These two lines run only when at least one file exists. For an empty folder,
                ' Button1 stays visible so the user can pick again.
                Label1.Text = "Lütfen Kur Butonuna basın!"
                Button1.Visible = False
            End While
        End If
hata:
        If Err.Number <> 0 Then MsgBox(Err.Description, MsgBoxStyle.Critical, "Hata")
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        On Error GoTo hata
        ' The match is against names exactly as Dir returned them, compared as strings. A
        ' differently cased "Game.exe" sends the user to yanlisDizin.
        If ListBox1.Items.Contains("game.exe") = False Then GoTo yanlisDizin
        ProgressBar1.Visible = True
        Button2.Visible = False
        Button3.Visible = False
        ProgressBar1.Value = 10
        Label1.Text = "Kuruluyor. Lütfen Bekleyin..."
        ' The handler blocks the UI thread, so each label assignment replaces the previous one
        ' before it can be seen.
        Label1.Text = "Dosyaların yedekleri alınıyor. Lütfen Bekleyin..."
        ProgressBar1.Value = 20
        Label1.Text = "Dosyaların yedekleri alınıyor. Lütfen Bekleyin..."
        ProgressBar1.Value = 25
        Label1.Text = "Kuruluyor. Lütfen Bekleyin..."
        ' WriteAllBytes does not create folders, so the "000" folder must already exist. Otherwise
        ' the handler ends at hata, which shows the error.
        Dim quickbms As String = TextBox1.Text & "\000\quickbms_4gb_files.exe"
        File.WriteAllBytes(quickbms, My.Resources.quickbms)
        ProgressBar1.Value = 30
        Label1.Text = "Kuruluyor. Lütfen Bekleyin..."
        Dim KlasorYolu = TextBox1.Text & "\000\texture\"
        If My.Computer.FileSystem.DirectoryExists(KlasorYolu) = False Then
            ' CreateDirectory also creates missing parents. Creating texture first keeps the
            ' export and ui checks below independent of each other.
            My.Computer.FileSystem.CreateDirectory(KlasorYolu & "\")
        Else

        End If
        Dim KlasorYolu1 = TextBox1.Text & "\000\texture\export\"
        If My.Computer.FileSystem.DirectoryExists(KlasorYolu1) = False Then
            My.Computer.FileSystem.CreateDirectory(KlasorYolu1 & "\")
        Else

        End If
        Dim KlasorYolu2 = TextBox1.Text & "\000\texture\ui\"
        If My.Computer.FileSystem.DirectoryExists(KlasorYolu2) = False Then
            My.Computer.FileSystem.CreateDirectory(KlasorYolu2 & "\")
        Else

        End If
        Dim bEn As String = TextBox1.Text & "\000\en.pak"
        ' en.pak is the only written file that the cleanup below does not remove.
        File.WriteAllBytes(bEn, My.Resources.en)
        Dim bTr As String = TextBox1.Text & "\000\tr.bat"
        File.WriteAllBytes(bTr, My.Resources.yenis)
        Dim bSherlock As String = TextBox1.Text & "\000\sherlock.bms"
        File.WriteAllBytes(bSherlock, My.Resources.sherlock)
        ProgressBar1.Value = 50
        Label1.Text = "Kuruluyor. Lütfen Bekleyin..."
        ' These writes need the export and ui folders created above. Changing that order makes
        ' WriteAllBytes fail and jump to hata.
        Dim bbarnes As String = TextBox1.Text & "\000\texture\export\barnes.dds"
        File.WriteAllBytes(bbarnes, My.Resources.barnes)
        Dim bbarnes_s As String = TextBox1.Text & "\000\texture\export\barnes-s.dds"
        File.WriteAllBytes(bbarnes_s, My.Resources.barnes_s)
        Dim bgolden_lion_ms_h4 As String = TextBox1.Text & "\000\texture\export\golden_lion_ms_h4.dds"
        File.WriteAllBytes(bgolden_lion_ms_h4, My.Resources.golden_lion_ms_h4)
        Dim bgolden_lion_ms_h4_s As String = TextBox1.Text & "\000\texture\export\golden_lion_ms_h4-s.dds"
        File.WriteAllBytes(bgolden_lion_ms_h4_s, My.Resources.golden_lion_ms_h4_s)
        Dim bitem_gazety As String = TextBox1.Text & "\000\texture\export\item_gazety.dds"
        File.WriteAllBytes(bitem_gazety, My.Resources.item_gazety)
        Dim bnomera As String = TextBox1.Text & "\000\texture\export\nomera.dds"
        File.WriteAllBytes(bnomera, My.Resources.nomera)
        Dim bnomera_n2 As String = TextBox1.Text & "\000\texture\export\nomera-n2.dds"
        File.WriteAllBytes(bnomera_n2, My.Resources.nomera_n2)
        Dim bnomera_s As String = TextBox1.Text & "\000\texture\export\nomera-s.dds"
        File.WriteAllBytes(bnomera_s, My.Resources.nomera_s)
        Dim bfont1 As String = TextBox1.Text & "\000\texture\ui\font1.png"
        File.WriteAllBytes(bfont1, My.Resources.font1)
        Dim bui_items As String = TextBox1.Text & "\000\texture\ui\ui_items.dds"
        File.WriteAllBytes(bui_items, My.Resources.ui_items)
        ProgressBar1.Value = 85
        Label1.Text = "Kuruluyor. Lütfen Bekleyin..."
        Dim prosesi As New ProcessStartInfo
        prosesi.FileName = TextBox1.Text & "\000\tr.bat" 'çalışacak dosyanın tam konumu
        prosesi.WorkingDirectory = TextBox1.Text & "\000" 'prosesin çalışma dizini
        prosesi.CreateNoWindow = True 'prosesi pencereyede göstermemek için kullanılıyor
        prosesi.WindowStyle = ProcessWindowStyle.Hidden 'prosesin görünürlük halini düzenler (gizli, minimize, maximize)
        Dim proses As Process = Process.Start(prosesi) 'prosesi başlatıyoruz
        ' Blocks until the batch file exits. The helper files must not be deleted while it may
        ' still be using them.
        proses.WaitForExit() 'prosesin bitmesini bekliyoruz
        ProgressBar1.Value = 90
        Label1.Text = "Kuruluyor. Lütfen Bekleyin..."
        My.Computer.FileSystem.DeleteFile(TextBox1.Text & "\000\tr.bat")
        My.Computer.FileSystem.DeleteFile(TextBox1.Text & "\000\quickbms_4gb_files.exe")
        My.Computer.FileSystem.DeleteFile(TextBox1.Text & "\000\sherlock.bms")
        ' Removes texture together with export and ui and every texture written above, bypassing
        ' the recycle bin.
        My.Computer.FileSystem.DeleteDirectory(TextBox1.Text & "\000\texture", FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
        Button1.Visible = False
        Button4.Visible = True
        Label1.Text = "Kurulum Tamamlandı..."
        ProgressBar1.Value = 100
        Label1.Text = "Kurulum Sonlandı..."
        ' Keeps a successful run from falling into the wrong-folder and error blocks.
        Exit Sub
yanlisDizin:
        MsgBox("Lütfen Oyunun Kurulu Olduğu Dizini Seçin!", MsgBoxStyle.Exclamation, "Uyarı")
        Label1.Text = "Yanlış dizin!"
        TextBox1.Visible = False
        Button2.Visible = False
        Button3.Visible = True
' yanlisDizin falls through to here with Err.Number at 0, so no error box appears for a wrong
' folder.
hata:
        If Err.Number <> 0 Then
            MsgBox(Err.Description, MsgBoxStyle.Critical, "Hata")
            ' After a failure, Button2 stays hidden, so closing is the only action offered.
            Button3.Visible = True
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' With loose typing, the text is converted to a number before 1 is added, so "3" becomes
        ' 4. On the seventh tick the count reads "7".
        TextBox2.Text = TextBox2.Text + 1
        If TextBox2.Text = "7" Then
            ' End terminates the application immediately after enabling Timer3.
            Timer3.Enabled = True
            End
        End If
    End Sub

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox2.Visible = False
        ' Starts the fade-in. The form's starting opacity comes from its designer settings.
        Timer2.Enabled = True
        Button4.Visible = False
        Button2.Visible = False
        ProgressBar1.Visible = False
        TextBox1.Visible = False
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Me.Opacity = Me.Opacity + 0.1
        If Me.Opacity >= 1 Then
            Timer2.Enabled = False
            ' Floating-point steps of 0.1 can overshoot 1, so the value is pinned to exactly 1.
            Me.Opacity = 1

        End If
    End Sub

    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Me.Opacity = Me.Opacity - 0.1
        ' Stops once opacity drops below 0.1, which leaves the form faint but not at zero.
        If Me.Opacity < 0.1 Then
            Timer3.Enabled = False
        End If
    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        ' Shown after a wrong folder or an error.
        Close()
    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click
        ' Shown only after a completed install.
        Close()
    End Sub
End Class
