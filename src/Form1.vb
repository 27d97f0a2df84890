''' <summary>
''' Packs a user-chosen picture into a tar archive at a user-chosen path. open_file checks the
''' picture and sets picpath, save_file sets tarpath, and the Button3 handler needs both to be
''' non-empty. The handler stages the picture as .\logo.png, runs .\mytar.exe, and moves
''' .\logo_python.tar to tarpath. All relative paths resolve against the current directory, so that
''' directory must hold mytar.exe.
''' </summary>
Public Class Form1

    ''' <summary>
    ''' Set by open_file when the picture fails a check, and read only within that method.
    ''' </summary>
    Private fehler As Boolean = False
    Private picpath As String
    Private tarpath As String
    Private Declare Sub Sleep Lib "kernel32" (ByVal dwMilliseconds As Integer)


    Private Sub open_file()
        ' Cancelling the dialog leaves the previous picpath and TextBox1 text unchanged.
        If OpenFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            ' Reset so that a failure from an earlier pick does not reject this one.
            fehler = False

            Dim Image1 As Image
            Image1 = Image.FromFile(OpenFileDialog1.FileName)

            ' Only exactly 320 wide by 480 tall passes, so an image 480 wide by 320 tall is
            ' rejected.
            If Image1.Height = 480 And Image1.Width = 320 Then
            Else
                MessageBox.Show("Das Bild hat die falschen Abmessungen. Die Größe muss 480 x 320 Pixel betragen. Dein Bild hat " & Image1.Height & " x " & Image1.Width & " Pixel")
                fehler = True
            End If
            ' Image.FromFile keeps the file locked while the image lives, so it is disposed before
            ' further file work.
            Image1.Dispose()

            If fehler = False Then
                Dim filesize As Integer
                ' Length is in bytes, so a file of exactly 40000 bytes passes without a prompt.
                filesize = My.Computer.FileSystem.GetFileInfo(OpenFileDialog1.FileName).Length
                If filesize > 40000 Then
                    If MessageBox.Show("Dein Bild ist größer als 40kb. Ein zu großes Bild kann dazu führen, dass dein Handy nicht mehr bootet. Trotzdem Fortfahren?", "Zu Großes Bild", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.No Then
                        fehler = True
                    End If

                End If
            End If

            ' On any failure the path is cleared, so Button3 refuses until a valid picture is
            ' chosen.
            If fehler = True Then
                TextBox1.Text = ""
                picpath = ""
            Else
                TextBox1.Text = OpenFileDialog1.FileName
                picpath = OpenFileDialog1.FileName
            End If
        End If
    End Sub


    Public Sub save_file()
        ' Unlike open_file, cancelling here clears the previously chosen target.
        If SaveFileDialog1.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            tarpath = SaveFileDialog1.FileName

            TextBox2.Text = tarpath
        Else
            TextBox2.Text = ""
            tarpath = ""
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        open_file()
    End Sub

    Private Sub TextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.Click
        open_file()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        save_file()
    End Sub

    Private Sub TextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox2.Click
        save_file()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If picpath = "" Then
            MessageBox.Show("Bitte gib ein Bild an")
        ElseIf tarpath = "" Then
            MessageBox.Show("Bitte gib den Pfad an dem das Tar archiv gespeichert werden soll an")
        Else
            ' Leftover staging files are removed first, so an old logo_python.tar cannot be moved
            ' as fresh output.
            If My.Computer.FileSystem.FileExists(".\logo.png") Then
                My.Computer.FileSystem.DeleteFile(".\logo.png")
            End If

            If My.Computer.FileSystem.FileExists(".\logo_python.tar") Then
                My.Computer.FileSystem.DeleteFile(".\logo_python.tar")
            End If

            My.Computer.FileSystem.CopyFile(picpath, ".\logo.png")

            Shell(".\mytar.exe", AppWinStyle.MinimizedFocus, True)

            ' Shell waits until mytar.exe has ended; this fixed pause follows before the archive
            ' is moved below.
            Call Sleep(2000)

            My.Computer.FileSystem.DeleteFile(".\logo.png")

            ' The save dialog does not prompt on overwrite, and MoveFile fails if the target
            ' exists, so any existing file there is removed, but only once the archive is made.
            If My.Computer.FileSystem.FileExists(tarpath) And My.Computer.FileSystem.FileExists(".\logo_python.tar") Then
                My.Computer.FileSystem.DeleteFile(tarpath)
            End If

            My.Computer.FileSystem.MoveFile(".\logo_python.tar", tarpath)

            MessageBox.Show("Datei erfolgreich nach " & tarpath & " gespeichert!")

        End If

    End Sub
End Class
