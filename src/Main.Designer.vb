<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Main
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Main))
        Me.StartBtn = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.testing = New System.Windows.Forms.Label()
        Me.GroupBoxItem = New System.Windows.Forms.GroupBox()
        Me.wholetest = New System.Windows.Forms.Label()
        Me.wb = New System.Windows.Forms.CheckBox()
        Me.bili = New System.Windows.Forms.CheckBox()
        Me.xy = New System.Windows.Forms.CheckBox()
        Me.pdd = New System.Windows.Forms.CheckBox()
        Me.wyy = New System.Windows.Forms.CheckBox()
        Me.bd = New System.Windows.Forms.CheckBox()
        Me.jd = New System.Windows.Forms.CheckBox()
        Me.tb = New System.Windows.Forms.CheckBox()
        Me.qq = New System.Windows.Forms.CheckBox()
        Me.wx = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBoxItem.SuspendLayout()
        Me.SuspendLayout()
        '
        'StartBtn
        '
        Me.StartBtn.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.StartBtn.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.StartBtn.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.StartBtn.FlatAppearance.BorderColor = System.Drawing.Color.DimGray
        Me.StartBtn.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.StartBtn.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(236, Byte), Integer))
        Me.StartBtn.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.StartBtn.Image = CType(resources.GetObject("StartBtn.Image"), System.Drawing.Image)
        Me.StartBtn.Location = New System.Drawing.Point(88, 184)
        Me.StartBtn.Name = "StartBtn"
        Me.StartBtn.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartBtn.Size = New System.Drawing.Size(120, 40)
        Me.StartBtn.TabIndex = 150
        Me.StartBtn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.StartBtn.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label5.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label5.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label5.Location = New System.Drawing.Point(16, 240)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(136, 16)
        Me.Label5.TabIndex = 83
        Me.Label5.Text = "bilibili@SampleUser"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'testing
        '
        Me.testing.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.testing.ForeColor = System.Drawing.Color.Blue
        Me.testing.Location = New System.Drawing.Point(32, 88)
        Me.testing.Name = "testing"
        Me.testing.Size = New System.Drawing.Size(232, 24)
        Me.testing.TabIndex = 0
        Me.testing.Text = "测试中。请在手机端查看进度"
        Me.testing.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxItem
        '
        Me.GroupBoxItem.Controls.Add(Me.wholetest)
        Me.GroupBoxItem.Controls.Add(Me.wb)
        Me.GroupBoxItem.Controls.Add(Me.bili)
        Me.GroupBoxItem.Controls.Add(Me.xy)
        Me.GroupBoxItem.Controls.Add(Me.pdd)
        Me.GroupBoxItem.Controls.Add(Me.wyy)
        Me.GroupBoxItem.Controls.Add(Me.bd)
        Me.GroupBoxItem.Controls.Add(Me.jd)
        Me.GroupBoxItem.Controls.Add(Me.tb)
        Me.GroupBoxItem.Controls.Add(Me.qq)
        Me.GroupBoxItem.Controls.Add(Me.wx)
        Me.GroupBoxItem.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBoxItem.Location = New System.Drawing.Point(16, 8)
        Me.GroupBoxItem.Name = "GroupBoxItem"
        Me.GroupBoxItem.Size = New System.Drawing.Size(264, 168)
        Me.GroupBoxItem.TabIndex = 96
        Me.GroupBoxItem.TabStop = False
        Me.GroupBoxItem.Text = "测试项"
        '
        'wholetest
        '
        Me.wholetest.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.wholetest.ForeColor = System.Drawing.Color.Lime
        Me.wholetest.Location = New System.Drawing.Point(88, 144)
        Me.wholetest.Name = "wholetest"
        Me.wholetest.Size = New System.Drawing.Size(88, 16)
        Me.wholetest.TabIndex = 110
        Me.wholetest.Text = "状态：未开始"
        Me.wholetest.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'wb
        '
        Me.wb.AutoSize = True
        Me.wb.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.wb.FlatAppearance.BorderSize = 2
        Me.wb.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.wb.Location = New System.Drawing.Point(144, 120)
        Me.wb.Name = "wb"
        Me.wb.Size = New System.Drawing.Size(54, 23)
        Me.wb.TabIndex = 103
        Me.wb.Text = "微博"
        Me.wb.UseVisualStyleBackColor = True
        '
        'bili
        '
        Me.bili.AutoSize = True
        Me.bili.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.bili.FlatAppearance.BorderSize = 2
        Me.bili.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.bili.Location = New System.Drawing.Point(144, 96)
        Me.bili.Name = "bili"
        Me.bili.Size = New System.Drawing.Size(62, 23)
        Me.bili.TabIndex = 102
        Me.bili.Text = "Bilibili"
        Me.bili.UseVisualStyleBackColor = True
        '
        'xy
        '
        Me.xy.AutoSize = True
        Me.xy.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.xy.FlatAppearance.BorderSize = 2
        Me.xy.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.xy.Location = New System.Drawing.Point(16, 120)
        Me.xy.Name = "xy"
        Me.xy.Size = New System.Drawing.Size(54, 23)
        Me.xy.TabIndex = 101
        Me.xy.Text = "闲鱼"
        Me.xy.UseVisualStyleBackColor = True
        '
        'pdd
        '
        Me.pdd.AutoSize = True
        Me.pdd.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.pdd.FlatAppearance.BorderSize = 2
        Me.pdd.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.pdd.Location = New System.Drawing.Point(144, 72)
        Me.pdd.Name = "pdd"
        Me.pdd.Size = New System.Drawing.Size(67, 23)
        Me.pdd.TabIndex = 100
        Me.pdd.Text = "拼多多"
        Me.pdd.UseVisualStyleBackColor = True
        '
        'wyy
        '
        Me.wyy.AutoSize = True
        Me.wyy.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.wyy.FlatAppearance.BorderSize = 2
        Me.wyy.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.wyy.Location = New System.Drawing.Point(144, 48)
        Me.wyy.Name = "wyy"
        Me.wyy.Size = New System.Drawing.Size(67, 23)
        Me.wyy.TabIndex = 99
        Me.wyy.Text = "网易云"
        Me.wyy.UseVisualStyleBackColor = True
        '
        'bd
        '
        Me.bd.AutoSize = True
        Me.bd.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.bd.FlatAppearance.BorderSize = 2
        Me.bd.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.bd.Location = New System.Drawing.Point(144, 24)
        Me.bd.Name = "bd"
        Me.bd.Size = New System.Drawing.Size(67, 23)
        Me.bd.TabIndex = 98
        Me.bd.Text = "百度盘"
        Me.bd.UseVisualStyleBackColor = True
        '
        'jd
        '
        Me.jd.AutoSize = True
        Me.jd.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.jd.FlatAppearance.BorderSize = 2
        Me.jd.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.jd.Location = New System.Drawing.Point(16, 96)
        Me.jd.Name = "jd"
        Me.jd.Size = New System.Drawing.Size(54, 23)
        Me.jd.TabIndex = 97
        Me.jd.Text = "京东"
        Me.jd.UseVisualStyleBackColor = True
        '
        'tb
        '
        Me.tb.AutoSize = True
        Me.tb.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.tb.FlatAppearance.BorderSize = 2
        Me.tb.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.tb.Location = New System.Drawing.Point(16, 72)
        Me.tb.Name = "tb"
        Me.tb.Size = New System.Drawing.Size(54, 23)
        Me.tb.TabIndex = 96
        Me.tb.Text = "淘宝"
        Me.tb.UseVisualStyleBackColor = True
        '
        'qq
        '
        Me.qq.AutoSize = True
        Me.qq.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.qq.FlatAppearance.BorderSize = 2
        Me.qq.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.qq.Location = New System.Drawing.Point(16, 48)
        Me.qq.Name = "qq"
        Me.qq.Size = New System.Drawing.Size(50, 23)
        Me.qq.TabIndex = 95
        Me.qq.Text = "QQ"
        Me.qq.UseVisualStyleBackColor = True
        '
        'wx
        '
        Me.wx.AutoSize = True
        Me.wx.FlatAppearance.BorderColor = System.Drawing.Color.Red
        Me.wx.FlatAppearance.BorderSize = 2
        Me.wx.Font = New System.Drawing.Font("微软雅黑", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.wx.Location = New System.Drawing.Point(16, 24)
        Me.wx.Name = "wx"
        Me.wx.Size = New System.Drawing.Size(54, 23)
        Me.wx.TabIndex = 94
        Me.wx.Text = "微信"
        Me.wx.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 9.0!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.Highlight
        Me.Label1.Location = New System.Drawing.Point(176, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 16)
        Me.Label1.TabIndex = 97
        Me.Label1.Text = "官网：maker.example"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.ClientSize = New System.Drawing.Size(296, 263)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBoxItem)
        Me.Controls.Add(Me.testing)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.StartBtn)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "AppBench v1.0"
        Me.GroupBoxItem.ResumeLayout(False)
        Me.GroupBoxItem.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Protected WithEvents StartBtn As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents testing As System.Windows.Forms.Label
    Friend WithEvents GroupBoxItem As System.Windows.Forms.GroupBox
    Friend WithEvents wholetest As System.Windows.Forms.Label
    Friend WithEvents wb As System.Windows.Forms.CheckBox
    Friend WithEvents bili As System.Windows.Forms.CheckBox
    Friend WithEvents xy As System.Windows.Forms.CheckBox
    Friend WithEvents pdd As System.Windows.Forms.CheckBox
    Friend WithEvents wyy As System.Windows.Forms.CheckBox
    Friend WithEvents bd As System.Windows.Forms.CheckBox
    Friend WithEvents jd As System.Windows.Forms.CheckBox
    Friend WithEvents tb As System.Windows.Forms.CheckBox
    Friend WithEvents qq As System.Windows.Forms.CheckBox
    Friend WithEvents wx As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
