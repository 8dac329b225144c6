<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Battery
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.EditConfig_12 = New NorleNix.EditConfig_()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.EditConfig_11 = New NorleNix.EditConfig_()
        Me.EditConfig_10 = New NorleNix.EditConfig_()
        Me.EditConfig_9 = New NorleNix.EditConfig_()
        Me.EditConfig_8 = New NorleNix.EditConfig_()
        Me.EditConfig_7 = New NorleNix.EditConfig_()
        Me.EditConfig_6 = New NorleNix.EditConfig_()
        Me.EditConfig_5 = New NorleNix.EditConfig_()
        Me.EditConfig_4 = New NorleNix.EditConfig_()
        Me.EditConfig_3 = New NorleNix.EditConfig_()
        Me.EditConfig_2 = New NorleNix.EditConfig_()
        Me.EditConfig_1 = New NorleNix.EditConfig_()
        Me.Panel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Anchor = System.Windows.Forms.AnchorStyles.Top

        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Location = New System.Drawing.Point(21, 7)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(818, 533)
        Me.Panel1.TabIndex = 1
        '
        'GroupBox1
        '
        Me.GroupBox1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.GroupBox1.Controls.Add(Me.Panel2)
        Me.GroupBox1.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(17, 20)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(786, 479)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "电池模块"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ComboBox2)
        Me.Panel2.Controls.Add(Me.EditConfig_12)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.EditConfig_11)
        Me.Panel2.Controls.Add(Me.EditConfig_10)
        Me.Panel2.Controls.Add(Me.EditConfig_9)
        Me.Panel2.Controls.Add(Me.EditConfig_8)
        Me.Panel2.Controls.Add(Me.EditConfig_7)
        Me.Panel2.Controls.Add(Me.EditConfig_6)
        Me.Panel2.Controls.Add(Me.EditConfig_5)
        Me.Panel2.Controls.Add(Me.EditConfig_4)
        Me.Panel2.Controls.Add(Me.EditConfig_3)
        Me.Panel2.Controls.Add(Me.EditConfig_2)
        Me.Panel2.Controls.Add(Me.EditConfig_1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 22)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(780, 454)
        Me.Panel2.TabIndex = 0
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(198, 378)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(115, 22)
        Me.ComboBox2.TabIndex = 38
        '
        'EditConfig_12
        '
        Me.EditConfig_12.CName = "充电主动限流值"
        Me.EditConfig_12.CNTScale = CType(10, Long)
        Me.EditConfig_12.CNumIncrement = 0.1R
        Me.EditConfig_12.CNumMax = 200.0!
        Me.EditConfig_12.CNumMin = 0!
        Me.EditConfig_12.CNumPoint = 1
        Me.EditConfig_12.CNumRightMove = CType(50, Long)
        Me.EditConfig_12.CRange = "(0-200.0)%"
        Me.EditConfig_12.CRangeRightMove = 0
        Me.EditConfig_12.CTrackMax = 2000.0!
        Me.EditConfig_12.CTrackMin = 0!
        Me.EditConfig_12.CUnit = "%"
        Me.EditConfig_12.CValue = CType(100, Long)
        Me.EditConfig_12.CView = "CView"
        Me.EditConfig_12.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_12.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_12.Location = New System.Drawing.Point(22, 342)
        Me.EditConfig_12.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_12.Name = "EditConfig_12"
        Me.EditConfig_12.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_12.TabIndex = 11
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(21, 382)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(105, 14)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "充电主动限流值"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("宋体", 10.0!)
        Me.Label1.ForeColor = System.Drawing.Color.Black
        Me.Label1.Location = New System.Drawing.Point(21, 407)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 14)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "电芯个数"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("宋体", 10.5!)
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(198, 407)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(115, 22)
        Me.ComboBox1.TabIndex = 35
        '
        'EditConfig_11
        '
        Me.EditConfig_11.CName = "间歇式充电SOC"
        Me.EditConfig_11.CNTScale = CType(1, Long)
        Me.EditConfig_11.CNumIncrement = 1.0!
        Me.EditConfig_11.CNumMax = 100.0!
        Me.EditConfig_11.CNumMin = 50.0!
        Me.EditConfig_11.CNumPoint = 0
        Me.EditConfig_11.CNumRightMove = CType(50, Long)
        Me.EditConfig_11.CRange = "(50-100)%"
        Me.EditConfig_11.CRangeRightMove = 0
        Me.EditConfig_11.CTrackMax = 100.0!
        Me.EditConfig_11.CTrackMin = 50.0!
        Me.EditConfig_11.CUnit = "%"
        Me.EditConfig_11.CValue = CType(50, Long)
        Me.EditConfig_11.CView = "CView"
        Me.EditConfig_11.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_11.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_11.Location = New System.Drawing.Point(22, 313)
        Me.EditConfig_11.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_11.Name = "EditConfig_11"
        Me.EditConfig_11.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_11.TabIndex = 10
        '
        'EditConfig_10
        '
        Me.EditConfig_10.CName = "满充截止电流"
        Me.EditConfig_10.CNTScale = CType(1, Long)
        Me.EditConfig_10.CNumIncrement = 1.0!
        Me.EditConfig_10.CNumMax = 10000.0!
        Me.EditConfig_10.CNumMin = 50.0!
        Me.EditConfig_10.CNumPoint = 0
        Me.EditConfig_10.CNumRightMove = CType(50, Long)
        Me.EditConfig_10.CRange = "(50-10000)mA"
        Me.EditConfig_10.CRangeRightMove = 0
        Me.EditConfig_10.CTrackMax = 10000.0!
        Me.EditConfig_10.CTrackMin = 50.0!
        Me.EditConfig_10.CUnit = "mA"
        Me.EditConfig_10.CValue = CType(50, Long)
        Me.EditConfig_10.CView = "CView"
        Me.EditConfig_10.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_10.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_10.Location = New System.Drawing.Point(22, 284)
        Me.EditConfig_10.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_10.Name = "EditConfig_10"
        Me.EditConfig_10.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_10.TabIndex = 9
        '
        'EditConfig_9
        '
        Me.EditConfig_9.CName = "满充电压"
        Me.EditConfig_9.CNTScale = CType(10, Long)
        Me.EditConfig_9.CNumIncrement = 0.1R
        Me.EditConfig_9.CNumMax = 70.0!
        Me.EditConfig_9.CNumMin = 20.0!
        Me.EditConfig_9.CNumPoint = 1
        Me.EditConfig_9.CNumRightMove = CType(50, Long)
        Me.EditConfig_9.CRange = "(20.0-70.0)V"
        Me.EditConfig_9.CRangeRightMove = 0
        Me.EditConfig_9.CTrackMax = 700.0!
        Me.EditConfig_9.CTrackMin = 200.0!
        Me.EditConfig_9.CUnit = "V"
        Me.EditConfig_9.CValue = CType(200, Long)
        Me.EditConfig_9.CView = "CView"
        Me.EditConfig_9.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_9.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_9.Location = New System.Drawing.Point(22, 255)
        Me.EditConfig_9.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_9.Name = "EditConfig_9"
        Me.EditConfig_9.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_9.TabIndex = 8
        '
        'EditConfig_8
        '
        Me.EditConfig_8.CName = "单体休眠延时"
        Me.EditConfig_8.CNTScale = CType(1, Long)
        Me.EditConfig_8.CNumIncrement = 1.0!
        Me.EditConfig_8.CNumMax = 120.0!
        Me.EditConfig_8.CNumMin = 0!
        Me.EditConfig_8.CNumPoint = 0
        Me.EditConfig_8.CNumRightMove = CType(50, Long)
        Me.EditConfig_8.CRange = "(0-120)min"
        Me.EditConfig_8.CRangeRightMove = 0
        Me.EditConfig_8.CTrackMax = 120.0!
        Me.EditConfig_8.CTrackMin = 0!
        Me.EditConfig_8.CUnit = "min"
        Me.EditConfig_8.CValue = CType(50, Long)
        Me.EditConfig_8.CView = "CView"
        Me.EditConfig_8.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_8.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_8.Location = New System.Drawing.Point(22, 226)
        Me.EditConfig_8.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_8.Name = "EditConfig_8"
        Me.EditConfig_8.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_8.TabIndex = 7
        '
        'EditConfig_7
        '
        Me.EditConfig_7.CName = "单体休眠电压"
        Me.EditConfig_7.CNTScale = CType(1, Long)
        Me.EditConfig_7.CNumIncrement = 1.0!
        Me.EditConfig_7.CNumMax = 5000.0!
        Me.EditConfig_7.CNumMin = 2000.0!
        Me.EditConfig_7.CNumPoint = 0
        Me.EditConfig_7.CNumRightMove = CType(50, Long)
        Me.EditConfig_7.CRange = "(2000-5000)mV"
        Me.EditConfig_7.CRangeRightMove = 0
        Me.EditConfig_7.CTrackMax = 5000.0!
        Me.EditConfig_7.CTrackMin = 2000.0!
        Me.EditConfig_7.CUnit = "mV"
        Me.EditConfig_7.CValue = CType(2500, Long)
        Me.EditConfig_7.CView = "CView"
        Me.EditConfig_7.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_7.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_7.Location = New System.Drawing.Point(22, 197)
        Me.EditConfig_7.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_7.Name = "EditConfig_7"
        Me.EditConfig_7.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_7.TabIndex = 6
        '
        'EditConfig_6
        '
        Me.EditConfig_6.CName = "均衡开启压差"
        Me.EditConfig_6.CNTScale = CType(1, Long)
        Me.EditConfig_6.CNumIncrement = 1.0!
        Me.EditConfig_6.CNumMax = 1000.0!
        Me.EditConfig_6.CNumMin = 0!
        Me.EditConfig_6.CNumPoint = 0
        Me.EditConfig_6.CNumRightMove = CType(50, Long)
        Me.EditConfig_6.CRange = "(0-1000)mV"
        Me.EditConfig_6.CRangeRightMove = 0
        Me.EditConfig_6.CTrackMax = 1000.0!
        Me.EditConfig_6.CTrackMin = 0!
        Me.EditConfig_6.CUnit = "mV"
        Me.EditConfig_6.CValue = CType(50, Long)
        Me.EditConfig_6.CView = "CView"
        Me.EditConfig_6.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_6.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_6.Location = New System.Drawing.Point(22, 168)
        Me.EditConfig_6.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_6.Name = "EditConfig_6"
        Me.EditConfig_6.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_6.TabIndex = 5
        '
        'EditConfig_5
        '
        Me.EditConfig_5.CName = "均衡开启电压"
        Me.EditConfig_5.CNTScale = CType(1, Long)
        Me.EditConfig_5.CNumIncrement = 1.0!
        Me.EditConfig_5.CNumMax = 5000.0!
        Me.EditConfig_5.CNumMin = 2000.0!
        Me.EditConfig_5.CNumPoint = 0
        Me.EditConfig_5.CNumRightMove = CType(50, Long)
        Me.EditConfig_5.CRange = "(2000-5000)mV"
        Me.EditConfig_5.CRangeRightMove = 0
        Me.EditConfig_5.CTrackMax = 5000.0!
        Me.EditConfig_5.CTrackMin = 2000.0!
        Me.EditConfig_5.CUnit = "mV"
        Me.EditConfig_5.CValue = CType(2500, Long)
        Me.EditConfig_5.CView = "CView"
        Me.EditConfig_5.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_5.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_5.Location = New System.Drawing.Point(22, 139)
        Me.EditConfig_5.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_5.Name = "EditConfig_5"
        Me.EditConfig_5.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_5.TabIndex = 4
        '
        'EditConfig_4
        '
        Me.EditConfig_4.CName = "额定放电电流"
        Me.EditConfig_4.CNTScale = CType(10, Long)
        Me.EditConfig_4.CNumIncrement = 0.1R
        Me.EditConfig_4.CNumMax = 100.0!
        Me.EditConfig_4.CNumMin = 1.0!
        Me.EditConfig_4.CNumPoint = 1
        Me.EditConfig_4.CNumRightMove = CType(50, Long)
        Me.EditConfig_4.CRange = "(1-100.0)A"
        Me.EditConfig_4.CRangeRightMove = 0
        Me.EditConfig_4.CTrackMax = 1000.0!
        Me.EditConfig_4.CTrackMin = 10.0!
        Me.EditConfig_4.CUnit = "A"
        Me.EditConfig_4.CValue = CType(11, Long)
        Me.EditConfig_4.CView = "CView"
        Me.EditConfig_4.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_4.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_4.Location = New System.Drawing.Point(22, 110)
        Me.EditConfig_4.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_4.Name = "EditConfig_4"
        Me.EditConfig_4.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_4.TabIndex = 3
        '
        'EditConfig_3
        '
        Me.EditConfig_3.CName = "额定充电电流"
        Me.EditConfig_3.CNTScale = CType(10, Long)
        Me.EditConfig_3.CNumIncrement = 0.1R
        Me.EditConfig_3.CNumMax = 100.0!
        Me.EditConfig_3.CNumMin = 1.0!
        Me.EditConfig_3.CNumPoint = 1
        Me.EditConfig_3.CNumRightMove = CType(50, Long)
        Me.EditConfig_3.CRange = "(1-100.0)A"
        Me.EditConfig_3.CRangeRightMove = 0
        Me.EditConfig_3.CTrackMax = 1000.0!
        Me.EditConfig_3.CTrackMin = 10.0!
        Me.EditConfig_3.CUnit = "A"
        Me.EditConfig_3.CValue = CType(11, Long)
        Me.EditConfig_3.CView = "CView"
        Me.EditConfig_3.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_3.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_3.Location = New System.Drawing.Point(22, 81)
        Me.EditConfig_3.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_3.Name = "EditConfig_3"
        Me.EditConfig_3.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_3.TabIndex = 2
        '
        'EditConfig_2
        '
        Me.EditConfig_2.CName = "系统总容量"
        Me.EditConfig_2.CNTScale = CType(10, Long)
        Me.EditConfig_2.CNumIncrement = 0.1R
        Me.EditConfig_2.CNumMax = 600.0!
        Me.EditConfig_2.CNumMin = 1.0!
        Me.EditConfig_2.CNumPoint = 1
        Me.EditConfig_2.CNumRightMove = CType(50, Long)
        Me.EditConfig_2.CRange = "(1-600.0)Ah"
        Me.EditConfig_2.CRangeRightMove = 0
        Me.EditConfig_2.CTrackMax = 6000.0!
        Me.EditConfig_2.CTrackMin = 10.0!
        Me.EditConfig_2.CUnit = "Ah"
        Me.EditConfig_2.CValue = CType(11, Long)
        Me.EditConfig_2.CView = "CView"
        Me.EditConfig_2.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_2.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_2.Location = New System.Drawing.Point(22, 52)
        Me.EditConfig_2.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_2.Name = "EditConfig_2"
        Me.EditConfig_2.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_2.TabIndex = 1
        '
        'EditConfig_1
        '
        Me.EditConfig_1.CName = "系统标称容量"
        Me.EditConfig_1.CNTScale = CType(10, Long)
        Me.EditConfig_1.CNumIncrement = 0.1R
        Me.EditConfig_1.CNumMax = 600.0!
        Me.EditConfig_1.CNumMin = 1.0!
        Me.EditConfig_1.CNumPoint = 1
        Me.EditConfig_1.CNumRightMove = CType(50, Long)
        Me.EditConfig_1.CRange = "(1-600.0)Ah"
        Me.EditConfig_1.CRangeRightMove = 0
        Me.EditConfig_1.CTrackMax = 6000.0!
        Me.EditConfig_1.CTrackMin = 10.0!
        Me.EditConfig_1.CUnit = "Ah"
        Me.EditConfig_1.CValue = CType(11, Long)
        Me.EditConfig_1.CView = "CView"
        Me.EditConfig_1.CViewStyle = NorleNix.EditConfig_.CVType.CVType_Value
        Me.EditConfig_1.Font = New System.Drawing.Font("宋体", 9.0!)
        Me.EditConfig_1.Location = New System.Drawing.Point(22, 23)
        Me.EditConfig_1.Margin = New System.Windows.Forms.Padding(0)
        Me.EditConfig_1.Name = "EditConfig_1"
        Me.EditConfig_1.Size = New System.Drawing.Size(737, 29)
        Me.EditConfig_1.TabIndex = 0
        '
        'Frm_Battery
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(887, 572)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "Frm_Battery"
        Me.Text = "Frm_ATS"
        Me.Panel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents EditConfig_1 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_2 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_5 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_4 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_3 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_7 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_6 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_8 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_9 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_10 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_11 As NorleNix.EditConfig_
    Friend WithEvents EditConfig_12 As NorleNix.EditConfig_
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
