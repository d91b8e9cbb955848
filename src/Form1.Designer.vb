<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.Result = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.SelectSave = New DevComponents.DotNetBar.ButtonX
        Me.SelectImage = New DevComponents.DotNetBar.ButtonX
        Me.PictureFolder = New System.Windows.Forms.TextBox
        Me.NeedSaveFolder = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.SelectConvert = New DevComponents.DotNetBar.ButtonX
        Me.StyleManager1 = New DevComponents.DotNetBar.StyleManager
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Result
        '
        Me.Result.FormattingEnabled = True
        Me.Result.HorizontalScrollbar = True
        Me.Result.ItemHeight = 12
        Me.Result.Location = New System.Drawing.Point(14, 20)
        Me.Result.Name = "Result"
        Me.Result.Size = New System.Drawing.Size(369, 52)
        Me.Result.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 364)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(23, 12)
        Me.Label1.TabIndex = 15
        Me.Label1.Text = "By:"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(34, 364)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(251, 12)
        Me.LinkLabel1.TabIndex = 16
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://author.example/ 点击进入..."
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 384)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "QQ:123456789"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(34, 12)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(53, 12)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "目标格式"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(11, 57)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(89, 12)
        Me.Label4.TabIndex = 19
        Me.Label4.Text = "你要转换的格式"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.SelectSave)
        Me.GroupBox1.Controls.Add(Me.SelectImage)
        Me.GroupBox1.Controls.Add(Me.PictureFolder)
        Me.GroupBox1.Controls.Add(Me.NeedSaveFolder)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Location = New System.Drawing.Point(18, 111)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(369, 122)
        Me.GroupBox1.TabIndex = 20
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "文件夹:"
        '
        'SelectSave
        '
        Me.SelectSave.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.SelectSave.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.SelectSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectSave.Location = New System.Drawing.Point(310, 77)
        Me.SelectSave.Name = "SelectSave"
        Me.SelectSave.Size = New System.Drawing.Size(52, 26)
        Me.SelectSave.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SelectSave.TabIndex = 26
        Me.SelectSave.Text = "设置"
        '
        'SelectImage
        '
        Me.SelectImage.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.SelectImage.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.SelectImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.SelectImage.Location = New System.Drawing.Point(309, 20)
        Me.SelectImage.Name = "SelectImage"
        Me.SelectImage.Size = New System.Drawing.Size(54, 34)
        Me.SelectImage.Style = DevComponents.DotNetBar.eDotNetBarStyle.Windows7
        Me.SelectImage.TabIndex = 25
        Me.SelectImage.Text = "选择"
        '
        'PictureFolder
        '
        Me.PictureFolder.Location = New System.Drawing.Point(81, 22)
        Me.PictureFolder.Name = "PictureFolder"
        Me.PictureFolder.Size = New System.Drawing.Size(222, 21)
        Me.PictureFolder.TabIndex = 24
        '
        'NeedSaveFolder
        '
        Me.NeedSaveFolder.Location = New System.Drawing.Point(81, 83)
        Me.NeedSaveFolder.Name = "NeedSaveFolder"
        Me.NeedSaveFolder.Size = New System.Drawing.Size(228, 21)
        Me.NeedSaveFolder.TabIndex = 23
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 92)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 12)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = "保存文件夹"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 29)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(65, 12)
        Me.Label5.TabIndex = 21
        Me.Label5.Text = "源图片文件"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Result)
        Me.GroupBox2.Location = New System.Drawing.Point(4, 274)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(397, 78)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "处理结果:"
        '
        'SelectConvert
        '
        Me.SelectConvert.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.SelectConvert.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.SelectConvert.Location = New System.Drawing.Point(24, 239)
        Me.SelectConvert.Name = "SelectConvert"
        Me.SelectConvert.Size = New System.Drawing.Size(363, 29)
        Me.SelectConvert.Style = DevComponents.DotNetBar.eDotNetBarStyle.Office2010
        Me.SelectConvert.TabIndex = 22
        Me.SelectConvert.Text = "转                                换"
        '
        'StyleManager1
        '
        Me.StyleManager1.ManagerStyle = DevComponents.DotNetBar.eStyle.Office2010Silver
        '
        'ComboBox1
        '
        Me.ComboBox1.AutoCompleteCustomSource.AddRange(New String() {"BMP", "EMF", "GIF", "JPG", "PNG", "ico"})
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"BMP", "EMF", "GIF", "JPG", "PNG", "ico"})
        Me.ComboBox1.Location = New System.Drawing.Point(99, 12)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(125, 20)
        Me.ComboBox1.TabIndex = 23
        '
        'ComboBox2
        '
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Items.AddRange(New Object() {"BMP", "EMF", "GIF", "JPG", "PNG", "ico"})
        Me.ComboBox2.Location = New System.Drawing.Point(99, 60)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(164, 20)
        Me.ComboBox2.TabIndex = 24
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(405, 405)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.SelectConvert)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.Text = "图片格式转换器-[Build:1.0.0.0]"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Result As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents PictureFolder As System.Windows.Forms.TextBox
    Friend WithEvents NeedSaveFolder As System.Windows.Forms.TextBox
    Friend WithEvents SelectConvert As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SelectImage As DevComponents.DotNetBar.ButtonX
    Friend WithEvents SelectSave As DevComponents.DotNetBar.ButtonX
    Private WithEvents StyleManager1 As DevComponents.DotNetBar.StyleManager
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox

End Class
