Imports Spica_Boot_Logo_Creator

Public Class Form1Tests
    Implements IDisposable

    ' The main window as My.Forms gives it to the program, in the folder that holds mytar.exe.
    Private ReadOnly form As Form1 = Spica_Boot_Logo_Creator.My.MyProject.Forms.Form1
    Private ReadOnly folder As String = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName

    Public Sub New()
        Environment.CurrentDirectory = AppDomain.CurrentDomain.BaseDirectory
        File.Delete("logo.png") : File.Delete("logo_python.tar")
        ' Mono's file dialogs check the folder they show, ~/Desktop at first, which needn't exist here.
        form.SaveFileDialog1.InitialDirectory = folder
        form.OpenFileDialog1.InitialDirectory = folder
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        Directory.Delete(folder, True)
    End Sub

    ' Clicks a button of the form and answers, in turn, each dialog that opens meanwhile: under Mono
    ' a modal dialog runs its own message loop, in which this timer still ticks. An answer is the
    ' text of the button to press, after the name to type into a file dialog's name box ("name|Open").
    ' The click is posted, so that the tick returns and a dialog's own message box is answered too.
    ' Returns the buttons that each dialog showed.
    Private Function Click(target As Button, ParamArray answers As String()) As String
        Dim shown As New List(Of String), queue As New Queue(Of String)(answers), seen As New HashSet(Of Form)
        Using timer As New Timer With {.Interval = 200}
            AddHandler timer.Tick,
                Sub()
                    For Each dialog In Application.OpenForms.Cast(Of Form).ToList()
                        If dialog Is form OrElse Not dialog.Visible OrElse Not seen.Add(dialog) Then Continue For
                        Dim controls = Descendants(dialog)
                        shown.Add(String.Join("/", controls.OfType(Of Button).Where(Function(b) b.Visible).Select(Function(b) b.Text)))
                        Dim answer = If(queue.Count > 0, queue.Dequeue(), "").Split("|"c)
                        If answer.Length = 2 Then controls.OfType(Of ComboBox).First(Function(c) c.Focused).Text = answer(0)
                        Dim button = controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = answer.Last())
                        If button Is Nothing Then dialog.Close() Else dialog.BeginInvoke(New Action(AddressOf button.PerformClick))
                    Next
                End Sub
            timer.Start()
            target.PerformClick()
        End Using
        Assert.Empty(queue)
        Return String.Join(", ", shown)
    End Function

    Private Shared Function Descendants(parent As Control) As List(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) Descendants(c).Prepend(c)).ToList()
    End Function

    ' A PNG in the test's folder; a noisy one compresses badly and is well over 40000 bytes.
    Private Function Png(name As String, width As Integer, height As Integer, Optional noisy As Boolean = False) As String
        Dim file = Path.Combine(folder, name), random As New Random(1)
        Using bitmap As New Bitmap(width, height)
            For x = 0 To If(noisy, width - 1, -1)
                For y = 0 To height - 1
                    bitmap.SetPixel(x, y, Color.FromArgb(random.Next()))
                Next
            Next
            bitmap.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    <Fact>
    Public Sub MainWindowComesUpWithItsControlsAndIcon()
        Assert.True(form.Visible)
        Assert.Equal({"PNG Bild:", "Tar Archiv:", "Durchsuchen", "Durchsuchen", "Start"},
                     {form.Label1.Text, form.Label2.Text, form.Button1.Text, form.Button2.Text, form.Button3.Text})
        Assert.NotEmpty(form.Label3.Text)
        Assert.Equal(New Size(16, 16), form.Icon.Size)
    End Sub

    <Fact>
    Public Sub ChoosingTheImageKeepsOnlyA320By480Png()
        Dim right = Png("right.png", 320, 480)
        Click(form.Button1, right & "|Open")
        Assert.Equal(right, form.TextBox1.Text)
        Click(form.Button1, "Cancel")
        Assert.Equal(right, form.TextBox1.Text)

        Assert.Equal("Cancel/Open, OK", Click(form.Button1, Png("turned.png", 480, 320) & "|Open", "OK"))
        Assert.Equal("", form.TextBox1.Text)

        Dim big = Png("big.png", 320, 480, noisy:=True)
        Assert.Equal("Cancel/Open, Yes/No", Click(form.Button1, big & "|Open", "No"))
        Assert.Equal("", form.TextBox1.Text)
        Click(form.Button1, big & "|Open", "Yes")
        Assert.Equal(big, form.TextBox1.Text)
    End Sub

    <Fact>
    Public Sub ChoosingWhereTheArchiveGoes()
        Dim target = Path.Combine(folder, "boot.tar")
        Click(form.Button2, target & "|Save")
        Assert.Equal(target, form.TextBox2.Text)
        Click(form.Button2, "Cancel")
        Assert.Equal("", form.TextBox2.Text)
    End Sub

    <Fact>
    Public Sub StartPacksTheImageIntoATarAtTheChosenPath()
        Dim image = Png("right.png", 320, 480), target = Path.Combine(folder, "boot.tar")
        File.WriteAllText(target, "an older file")
        Click(form.Button1, image & "|Open")
        Click(form.Button2, target & "|Save")
        Dim clock = Stopwatch.StartNew()
        Assert.Equal("OK", Click(form.Button3, "OK"))
        Assert.InRange(clock.ElapsedMilliseconds, 2000, 10000)

        Dim tar = File.ReadAllBytes(target)
        Assert.Equal("logo.png", Text.Encoding.ASCII.GetString(tar, 0, 100).TrimEnd(ChrW(0)))
        Dim size = Convert.ToInt32(Text.Encoding.ASCII.GetString(tar, 124, 11), 8)
        Assert.Equal(File.ReadAllBytes(image), tar.Skip(512).Take(size).ToArray())
        Assert.False(File.Exists("logo.png") OrElse File.Exists("logo_python.tar"))

        ' A tool that writes no archive leaves the file at the path as it was; a slow one is waited for.
        Tool("exit 1")
        Assert.ThrowsAny(Of IOException)(Function() Click(form.Button3))
        Assert.Equal(tar, File.ReadAllBytes(target))
        Tool("sleep 3; exec tar -cf logo_python.tar logo.png")
        Assert.Equal("OK", Click(form.Button3, "OK"))
        Assert.Equal(File.ReadAllBytes(image), File.ReadAllBytes(target).Skip(512).Take(size).ToArray())
    End Sub

    ' A mytar.exe of the test's own, which Start runs from the test's folder.
    Private Sub Tool(script As String)
        File.WriteAllText(Path.Combine(folder, "mytar.exe"), "#!/bin/sh" & vbLf & script & vbLf)
        Process.Start("chmod", "+x " & Path.Combine(folder, "mytar.exe")).WaitForExit()
        Environment.CurrentDirectory = folder
    End Sub

    <Fact>
    Public Sub StartWithoutImageOrPathWritesNothing()
        Dim image = Png("right.png", 320, 480)
        Assert.Equal("OK", Click(form.Button3, "OK"))
        Click(form.Button1, image & "|Open")
        Assert.Equal("OK", Click(form.Button3, "OK"))
        Assert.Equal({image}, Directory.GetFiles(folder))
        Assert.False(File.Exists("logo.png") OrElse File.Exists("logo_python.tar"))
    End Sub
End Class
