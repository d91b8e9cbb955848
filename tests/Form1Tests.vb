' Each job of Form1 as a user does it: combo box choices, button clicks and the windows they open.
Public Class Form1Tests
    Implements IDisposable

    Private ReadOnly form As New Form1
    ''' <summary>
    ''' Each test instance gets its own random folder under the temp directory, so one test's
    ''' pictures and outputs never meet another's, and Dispose deletes the folder whole.
    ''' </summary>
    Private ReadOnly pics As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private ReadOnly out As String = Path.Combine(pics, "out")

    Public Sub New()
        ' Creating out also creates pics, its parent, so Picture can save into pics straight away.
        Directory.CreateDirectory(out)
        ' The open dialog starts in the pictures folder, which Mono takes from this variable.
        Environment.SetEnvironmentVariable("XDG_PICTURES_DIR", pics)
        ' PerformClick only clicks a button that can be selected, and that needs the form to be
        ' shown.
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' The recursive delete removes pics together with out and every picture and converted file
        ' in them.
        Directory.Delete(pics, True)
    End Sub

    ''' <summary>
    ''' A blank bitmap is enough here. It is 8 by 6 pixels unless sizes are given, and it is always
    ''' saved as PNG whatever the name's extension, so C.PNG holds a real PNG.
    ''' </summary>
    Private Function Picture(name As String, Optional width As Integer = 8, Optional height As Integer = 6) As String
        Dim file = Path.Combine(pics, name)
        Using b As New Bitmap(width, height)
            b.Save(file, Imaging.ImageFormat.Png)
        End Using
        Return file
    End Function

    ' Picks the files in the open dialog and returns the names that it listed.
    Private Function PickPictures(source As String, ParamArray files As String()) As String()
        ' shown is filled only inside respond, which Answer calls once the dialog's folder is
        ' listed.
        Dim shown As String() = Nothing
        form.ComboBox1.SelectedItem = source
        ' respond runs on a timer tick while the dialog is modal, so the listing is read before
        ' OpenFiles closes the dialog.
        Answer(AddressOf form.SelectImage.PerformClick, Sub(d)
                                                           shown = Listed(d)
                                                           OpenFiles(d, files)
                                                       End Sub)
        Return shown
    End Function

    Private Sub PickFolder(target As String)
        form.ComboBox2.SelectedItem = target
        ' The folder browser is answered by setting its path to out and pressing OK.
        Answer(AddressOf form.SelectSave.PerformClick, Sub(d) ChooseFolder(d, out))
    End Sub

    <Fact>
    Sub StartShowsTheWindowWithItsIconAndFormats()
        Dim formats = {"BMP", "EMF", "GIF", "JPG", "PNG", "ico"}
        Assert.Equal("图片格式转换器-[Build:1.0.0.0]", form.Text)
        Assert.Equal(New Size(16, 16), form.Icon.Size)
        Assert.Equal(formats, form.ComboBox1.Items.Cast(Of String)())
        Assert.Equal(formats, form.ComboBox2.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub SelectImageWantsASourceFormatThenShowsThePicturesFolder()
        ' With no source format chosen, the click only shows a message, whose text Answer returns,
        ' and focus moves to ComboBox1.
        Assert.Equal("请先选择图片源格式!", Answer(AddressOf form.SelectImage.PerformClick))
        Assert.Same(form.ComboBox1, form.ActiveControl)
        ' The dialog must list both names, whatever the case of their extension.
        Dim shown = PickPictures("PNG", Picture("a.png"), Picture("C.PNG"))
        Assert.Contains("a.png", shown)
        Assert.Contains("C.PNG", shown)
        Assert.Equal(pics, form.PictureFolder.Text)
    End Sub

    <Fact>
    Sub SelectSaveWantsATargetFormatThenShowsTheFolder()
        Assert.Equal("抱歉，需要先选择保存图片目标格式", Answer(AddressOf form.SelectSave.PerformClick))
        Assert.Same(form.ComboBox2, form.ActiveControl)
        PickFolder("JPG")
        Assert.Equal(out, form.NeedSaveFolder.Text)
    End Sub

    <Fact>
    Sub ConvertWritesEveryPictureInTheTargetFormat()
        PickPictures("PNG", Picture("a.png"), Picture("b.x.png"))
        PickFolder("JPG")
        Assert.Equal("转换已经完成!", Answer(AddressOf form.SelectConvert.PerformClick))
        ' An output name keeps everything before the last dot and appends the target format as
        ' chosen, so b.x.png becomes b.x.JPG.
        Dim made = {Path.Combine(out, "a.JPG"), Path.Combine(out, "b.x.JPG")}
        For Each file In made
            Using image = Drawing.Image.FromFile(file)
                Assert.Equal(Imaging.ImageFormat.Jpeg, image.RawFormat)
            End Using
        Next
        ' Result holds one line per file in the order given, then an empty line, then the total.
        Assert.Equal({$"已经成功转换了 {made(0)}!", $"已经成功转换了 {made(1)}!", "", "一共成功转换了 2 个图片! "},
                     form.Result.Items.Cast(Of String)())
    End Sub

    <Fact>
    Sub ConvertToIcoWritesRealIconsOfAtMost256Pixels()
        ' 600 by 300 exceeds 256 on its longer side. Scaling by 256/600 gives a height of 300 ×
        ' 256 / 600 = 128.
        PickPictures("PNG", Picture("a.png"), Picture("big.png", 600, 300))
        PickFolder("ico")
        Answer(AddressOf form.SelectConvert.PerformClick)
        Using small As New Icon(Path.Combine(out, "a.ico")), big As New Icon(Path.Combine(out, "big.ico"))
            Assert.Equal(New Size(8, 6), small.Size)
            Assert.Equal(128, big.Height)
        End Using
    End Sub

    <Fact>
    Sub ConvertListsAFileThatIsNoPictureAsFailed()
        Dim bad = Path.Combine(pics, "bad.png")
        ' Text saved under a .png name cannot be read as a picture. Being the second file given,
        ' it fills lines(1).
        File.WriteAllText(bad, "no picture")
        PickPictures("PNG", Picture("a.png"), bad, Picture("c.png"))
        PickFolder("GIF")
        Answer(AddressOf form.SelectConvert.PerformClick)
        Dim lines = form.Result.Items.Cast(Of String)().ToList()
        Assert.StartsWith($"已经转换 {Path.Combine(out, "bad.GIF")} 失败! 原因: ", lines(1))
        Assert.Equal("一共成功转换了 2 个图片! ", lines.Last())
        ' Only the two real pictures leave output files.
        Assert.Equal({"a.GIF", "c.GIF"}, Directory.GetFiles(out).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
    End Sub

    <Fact>
    Sub ConvertDoesNothingWithoutAFolderAndRefusesTheSameFormat()
        ' Nothing returned means no message box was shown.
        Assert.Null(Answer(AddressOf form.SelectConvert.PerformClick))
        Assert.Empty(form.Result.Items)
        ' Setting PictureFolder.Text directly skips the open dialog; with no files picked, the
        ' click still shows nothing and lists nothing.
        form.PictureFolder.Text = pics
        PickFolder("JPG")
        Assert.Null(Answer(AddressOf form.SelectConvert.PerformClick))
        Assert.Empty(form.Result.Items)
        PickPictures("PNG", Picture("a.png"))
        PickFolder("PNG")
        ' Equal source and target formats stop the conversion with a message, and no file is
        ' written.
        Assert.Equal("抱歉，目标格式不能与源格式相同", Answer(AddressOf form.SelectConvert.PerformClick))
        Assert.Empty(Directory.GetFiles(out))
    End Sub

    <Fact>
    Sub AuthorLinkThanksThenOpensThePageInIExplore()
        Dim browser = Path.Combine(pics, "IExplore.exe")
        ' This shell script records its arguments in a .args file. Putting it first on PATH makes
        ' launching IExplore run it.
        File.WriteAllText(browser, $"#!/bin/sh{vbLf}echo ""$@"" > ""{browser}.args""{vbLf}")
        Process.Start("chmod", $"+x ""{browser}""").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", pics & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        ' LinkClicked is raised from the protected OnLinkClicked, called through reflection as a
        ' click on the first link would be.
        Dim click = Sub() GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(form.LinkLabel1, {New LinkLabelLinkClickedEventArgs(form.LinkLabel1.Links(0))})
        Assert.Equal("谢谢你的支持本小程序", Answer(click))
        Dim waited = Stopwatch.StartNew()
        ' The browser runs as a separate process, so the test polls every 100 ms, for up to 10
        ' seconds, until the arguments file appears.
        While Not File.Exists(browser & ".args") AndAlso waited.Elapsed.TotalSeconds < 10
            Threading.Thread.Sleep(100)
        End While
        Assert.Equal("http://author.example/", File.ReadAllText(browser & ".args").Trim())
    End Sub
End Class
