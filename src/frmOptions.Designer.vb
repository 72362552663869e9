<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmOptions
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents grbOtherSettings As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtPosY As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPosX As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkAutoRun As System.Windows.Forms.CheckBox
    Friend WithEvents cboOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents numInterval As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboType As System.Windows.Forms.ComboBox
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnDefault As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.grbOtherSettings = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtPosY = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPosX = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.chkAutoRun = New System.Windows.Forms.CheckBox
        Me.cboOrder = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.numInterval = New System.Windows.Forms.NumericUpDown
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboType = New System.Windows.Forms.ComboBox
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnDefault = New System.Windows.Forms.Button
        Me.grbOtherSettings.SuspendLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grbOtherSettings
        '
        Me.grbOtherSettings.BackColor = System.Drawing.SystemColors.Control
        Me.grbOtherSettings.Controls.Add(Me.Label7)
        Me.grbOtherSettings.Controls.Add(Me.txtPosY)
        Me.grbOtherSettings.Controls.Add(Me.Label6)
        Me.grbOtherSettings.Controls.Add(Me.txtPosX)
        Me.grbOtherSettings.Controls.Add(Me.Label5)
        Me.grbOtherSettings.Controls.Add(Me.chkAutoRun)
        Me.grbOtherSettings.Controls.Add(Me.cboOrder)
        Me.grbOtherSettings.Controls.Add(Me.Label4)
        Me.grbOtherSettings.Controls.Add(Me.Label3)
        Me.grbOtherSettings.Controls.Add(Me.numInterval)
        Me.grbOtherSettings.Controls.Add(Me.Label2)
        Me.grbOtherSettings.Controls.Add(Me.Label1)
        Me.grbOtherSettings.Controls.Add(Me.cboType)
        Me.grbOtherSettings.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.grbOtherSettings.Location = New System.Drawing.Point(19, 16)
        Me.grbOtherSettings.Name = "grbOtherSettings"
        Me.grbOtherSettings.Size = New System.Drawing.Size(378, 158)
        Me.grbOtherSettings.TabIndex = 38
        Me.grbOtherSettings.TabStop = False
        Me.grbOtherSettings.Text = "其它设置"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(208, 111)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(29, 12)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "像素"
        '
        'txtPosY
        '
        Me.txtPosY.Location = New System.Drawing.Point(168, 107)
        Me.txtPosY.Name = "txtPosY"
        Me.txtPosY.Size = New System.Drawing.Size(35, 21)
        Me.txtPosY.TabIndex = 36
        Me.txtPosY.Text = "0"
        Me.txtPosY.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(154, 109)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 12)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "x"
        '
        'txtPosX
        '
        Me.txtPosX.Location = New System.Drawing.Point(116, 107)
        Me.txtPosX.Name = "txtPosX"
        Me.txtPosX.Size = New System.Drawing.Size(35, 21)
        Me.txtPosX.TabIndex = 34
        Me.txtPosX.Text = "0"
        Me.txtPosX.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(24, 111)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 12)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "墙纸左上角坐标"
        '
        'chkAutoRun
        '
        Me.chkAutoRun.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.chkAutoRun.Location = New System.Drawing.Point(22, 61)
        Me.chkAutoRun.Name = "chkAutoRun"
        Me.chkAutoRun.Size = New System.Drawing.Size(102, 24)
        Me.chkAutoRun.TabIndex = 32
        Me.chkAutoRun.Text = "开机自动运行"
        '
        'cboOrder
        '
        Me.cboOrder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboOrder.Items.AddRange(New Object() {"顺序更换", "随机更换"})
        Me.cboOrder.Location = New System.Drawing.Point(251, 19)
        Me.cboOrder.Name = "cboOrder"
        Me.cboOrder.Size = New System.Drawing.Size(76, 20)
        Me.cboOrder.TabIndex = 11
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(191, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "更换顺序"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(276, 63)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 12)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "分钟更换一次"
        '
        'numInterval
        '
        Me.numInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.numInterval.Location = New System.Drawing.Point(222, 59)
        Me.numInterval.Maximum = New Decimal(New Integer() {600, 0, 0, 0})
        Me.numInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.numInterval.Name = "numInterval"
        Me.numInterval.Size = New System.Drawing.Size(49, 21)
        Me.numInterval.TabIndex = 8
        Me.numInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.numInterval.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "每隔"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 12)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "显示类型"
        '
        'cboType
        '
        Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboType.Items.AddRange(New Object() {"居中", "平铺", "拉伸"})
        Me.cboType.Location = New System.Drawing.Point(78, 20)
        Me.cboType.Name = "cboType"
        Me.cboType.Size = New System.Drawing.Size(52, 20)
        Me.cboType.TabIndex = 5
        '
        'btnOK
        '
        Me.btnOK.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnOK.Location = New System.Drawing.Point(313, 184)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 26)
        Me.btnOK.TabIndex = 39
        Me.btnOK.Text = "确定"
        '
        'btnCancel
        '
        Me.btnCancel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnCancel.Location = New System.Drawing.Point(229, 184)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 26)
        Me.btnCancel.TabIndex = 40
        Me.btnCancel.Text = "退出"
        '
        'btnDefault
        '
        Me.btnDefault.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.btnDefault.Location = New System.Drawing.Point(21, 184)
        Me.btnDefault.Name = "btnDefault"
        Me.btnDefault.Size = New System.Drawing.Size(80, 26)
        Me.btnDefault.TabIndex = 41
        Me.btnDefault.Text = "默认"
        '
        'frmOptions
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(416, 222)
        Me.Controls.Add(Me.btnDefault)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.grbOtherSettings)
        Me.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Pixel, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmOptions"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "选项"
        Me.grbOtherSettings.ResumeLayout(False)
        Me.grbOtherSettings.PerformLayout()
        CType(Me.numInterval, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
