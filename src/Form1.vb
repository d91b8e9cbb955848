' Converts a batch of pictures from one chosen format to another through a WinForms dialog. The
' two combo boxes set the source extension (origGS) and the target extension (destGS, with its
' matching fileFormat). SelectImage needs a source format and fills fileList; SelectSave needs a
' target format and sets filePath. SelectConvert then reads those fields and writes each file to
' filePath under the target extension, listing each result in Result.
Imports System.IO
Imports System.Drawing
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports System.Windows.Forms
Imports System.Diagnostics

Public Class Form1
    ''' <summary>
    ''' Source extension as selected; SelectImage uses it to build the open-dialog filter.
    ''' </summary>
    Dim origGS As String
    ''' <summary>
    ''' Target extension as selected; it becomes the output file's extension and must differ from
    ''' origGS.
    ''' </summary>
    Dim destGS As String
    Dim fileList As String()
    Dim filePath As String
    ''' <summary>
    ''' Running count of successful conversions; SelectConvert resets it to zero after reporting it.
    ''' </summary>
    Dim filejs As Integer
    Dim fileFormat As ImageFormat
    
    ''' <summary>
    ''' Drops the directory part, then everything from the last dot on. For example,
    ''' "C:\pics\a.b.png" gives "a.b".
    ''' </summary>
    Private Function getName(ByVal fullName As String) As String
        Dim fileName As String = fullName.Substring(fullName.LastIndexOf(Path.DirectorySeparatorChar) + 1)
        Return fileName.Substring(0, fileName.LastIndexOf("."))
    End Function

    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        origGS = ComboBox1.SelectedItem
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        MsgBox("谢谢你的支持本小程序")
        Dim linkme As New ProcessStartInfo("IExplore.exe", "http://author.example/")
        linkme.CreateNoWindow = True
        Process.Start(linkme)
    End Sub

    Private Sub SelectConvert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectConvert.Click
        'CALL OPEN SOURCEpICTURE AND SAVE
        Result.Items.Clear()
        ' Conversion needs selected pictures, and the output folder box filled in.
        If PictureFolder.Text = String.Empty OrElse fileList Is Nothing Then
            Exit Sub
        End If
        If NeedSaveFolder.Text = String.Empty Then
            Exit Sub
        End If
        If destGS = origGS Then
            MessageBox.Show("抱歉，目标格式不能与源格式相同", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim outpath As String = String.Empty
        For Each filename As String In fileList
            Try
                ' The output name keeps the source's base name with destGS as the extension, so
                ' "photo.png" with "jpg" becomes "photo.jpg" in filePath.
                outpath = Path.Combine(filePath, String.Format("{0}.{1}", getName(filename), destGS))
                Using sourceImage As System.Drawing.Image = Image.FromFile(filename)
                    If fileFormat.Equals(ImageFormat.Icon) Then
                        ' GDI+ has no icon encoder, so an icon is written through the Icon class; an icon
                        ' is at most 256 pixels a side, so a larger picture is scaled down to fit.
                        Dim scale As Double = Math.Min(1, 256 / Math.Max(sourceImage.Width, sourceImage.Height))
                        ' For a 1024x512 source, scale is min(1, 256/1024) = 0.25, giving 256x128.
                        ' A 100x50 source keeps scale 1 and stays the same size.
                        Using picture As New Bitmap(sourceImage, CInt(sourceImage.Width * scale), CInt(sourceImage.Height * scale)),
                              iconImage As System.Drawing.Icon = System.Drawing.Icon.FromHandle(picture.GetHicon()),
                              stream As New FileStream(outpath, FileMode.Create)
                            iconImage.Save(stream)
                        End Using
                    Else
                        ' Writes with the encoder for the ImageFormat that ComboBox2 mapped from
                        ' destGS.
                        sourceImage.Save(outpath, fileFormat)
                    End If
                End Using
                filejs = filejs + 1
                Result.Items.Add(String.Format("已经成功转换了 {0}!", outpath))
            Catch fileNotFound As System.IO.FileNotFoundException
                Result.Items.Add(String.Format("已经转换 {0} 失败! 原因: 源文件错误", outpath))
            Catch ex As Exception
                Result.Items.Add(String.Format("已经转换 {0} 失败! 原因: {1}!", outpath, ex.ToString()))
            End Try
        Next
        MessageBox.Show("转换已经完成!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
        Result.Items.Add(String.Empty)
        Result.Items.Add(String.Format("一共成功转换了 {0} 个图片! ", filejs.ToString))
        ' The reset makes the next run count from zero.
        filejs = 0
    End Sub

    Private Sub SelectImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectImage.Click
        If origGS = String.Empty Then
            MessageBox.Show("请先选择图片源格式!", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ComboBox1.Focus()
            Exit Sub
        End If
        Dim oFileDialog As New OpenFileDialog
        With oFileDialog
            .Title = "选择图片"
            ' Both lowercase and uppercase patterns are listed, so "png" becomes "*.png;*.PNG".
            .Filter = String.Format("所有 {0} 图片|*.{1};*.{2}", origGS, origGS.ToLower, origGS.ToUpper)
            .RestoreDirectory = True
            .ValidateNames = True
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.MyPictures)
            .Multiselect = True
            .CheckFileExists = True
            .CheckPathExists = True
        End With
        If oFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Me.fileList = oFileDialog.FileNames
            ' The dialog returns files from one folder, so the first file's directory is shown for
            ' all of them.
            PictureFolder.Text = System.IO.Path.GetDirectoryName(fileList(0))
        End If
    End Sub

    Private Sub SelectSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SelectSave.Click
        If destGS = String.Empty Then
            MessageBox.Show("抱歉，需要先选择保存图片目标格式", My.Application.Info.Title, MessageBoxButtons.OK, MessageBoxIcon.Information)
            ComboBox2.Focus()
            Exit Sub
        End If
        Dim folderSelect As New FolderBrowserDialog
        With folderSelect
            .Description = "将转换后的图片保存到您所需要的位置:"
        End With
        folderSelect.ShowDialog()
        ' The chosen folder becomes the output directory that SelectConvert combines with each
        ' name.
        filePath = folderSelect.SelectedPath
        NeedSaveFolder.Text = filePath
    End Sub

    Private Sub ComboBox2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox2.SelectedIndexChanged
        ' The chosen item becomes the output file extension, and the chain below maps it to an
        ' encoder. "ICO" selects ImageFormat.Icon, which sends SelectConvert down its separate
        ' icon path.
        destGS = ComboBox2.SelectedItem
        Dim formatName As String = destGS.ToUpper
        If formatName = "BMP" Then
            fileFormat = ImageFormat.Bmp
        ElseIf formatName = "EMF" Then
            fileFormat = ImageFormat.Emf
        ElseIf formatName = "GIF" Then
            fileFormat = ImageFormat.Gif
        ElseIf formatName = "JPG" Then
            fileFormat = ImageFormat.Jpeg
        ElseIf formatName = "PNG" Then
            fileFormat = ImageFormat.Png
        ElseIf formatName = "ICO" Then
            fileFormat = ImageFormat.Icon
        End If
    End Sub
End Class
