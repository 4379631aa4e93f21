<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents CmdOpen As System.Windows.Forms.Button
    Friend WithEvents CmdClose As System.Windows.Forms.Button
    Friend WithEvents TxtPPStatus As System.Windows.Forms.TextBox
    Friend WithEvents List1 As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents cmdTransArabic As System.Windows.Forms.Button
    Friend WithEvents cmdArabic As System.Windows.Forms.Button
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents CmdTrans As System.Windows.Forms.Button
    Friend WithEvents OPOSPOSPrinter1 As AxOposPOSPrinter_1_8_Lib.AxOPOSPOSPrinter

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.OPOSPOSPrinter1 = New AxOposPOSPrinter_1_8_Lib.AxOPOSPOSPrinter()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TxtPPStatus = New System.Windows.Forms.TextBox()
        Me.CmdOpen = New System.Windows.Forms.Button()
        Me.CmdClose = New System.Windows.Forms.Button()
        Me.List1 = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cmdTransArabic = New System.Windows.Forms.Button()
        Me.cmdArabic = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.CmdTrans = New System.Windows.Forms.Button()
        CType(Me.OPOSPOSPrinter1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'OPOSPOSPrinter1
        '
        Me.OPOSPOSPrinter1.Enabled = True
        Me.OPOSPOSPrinter1.Location = New System.Drawing.Point(411, 359)
        Me.OPOSPOSPrinter1.Name = "OPOSPOSPrinter1"
        Me.OPOSPOSPrinter1.OcxState = CType(resources.GetObject("OPOSPOSPrinter1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.OPOSPOSPrinter1.Size = New System.Drawing.Size(192, 192)
        Me.OPOSPOSPrinter1.TabIndex = 1
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(116, 13)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(137, 22)
        Me.TextBox1.TabIndex = 2
        Me.TextBox1.Text = "PP Demo"
        '
        'TxtPPStatus
        '
        Me.TxtPPStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtPPStatus.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TxtPPStatus.ForeColor = System.Drawing.Color.Blue
        Me.TxtPPStatus.Location = New System.Drawing.Point(22, 186)
        Me.TxtPPStatus.Name = "TxtPPStatus"
        Me.TxtPPStatus.Size = New System.Drawing.Size(244, 22)
        Me.TxtPPStatus.TabIndex = 4
        Me.TxtPPStatus.Text = "Printer Status"
        '
        'CmdOpen
        '
        Me.CmdOpen.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CmdOpen.Location = New System.Drawing.Point(314, 12)
        Me.CmdOpen.Name = "CmdOpen"
        Me.CmdOpen.Size = New System.Drawing.Size(104, 40)
        Me.CmdOpen.TabIndex = 5
        Me.CmdOpen.Text = "OPEN"
        '
        'CmdClose
        '
        Me.CmdClose.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CmdClose.Location = New System.Drawing.Point(314, 323)
        Me.CmdClose.Name = "CmdClose"
        Me.CmdClose.Size = New System.Drawing.Size(104, 40)
        Me.CmdClose.TabIndex = 8
        Me.CmdClose.Text = "CLOSE"
        '
        'List1
        '
        Me.List1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.List1.ItemHeight = 16
        Me.List1.Location = New System.Drawing.Point(22, 213)
        Me.List1.Name = "List1"
        Me.List1.Size = New System.Drawing.Size(244, 164)
        Me.List1.TabIndex = 9
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(22, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Device Name:"
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(22, 43)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(244, 137)
        Me.TextBox2.TabIndex = 11
        Me.TextBox2.Text = resources.GetString("TextBox2.Text")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cmdTransArabic)
        Me.GroupBox1.Controls.Add(Me.cmdArabic)
        Me.GroupBox1.Font = New System.Drawing.Font("PMingLiU", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(283, 58)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(163, 122)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Arabic Fonts"
        '
        'cmdTransArabic
        '
        Me.cmdTransArabic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdTransArabic.Location = New System.Drawing.Point(31, 63)
        Me.cmdTransArabic.Name = "cmdTransArabic"
        Me.cmdTransArabic.Size = New System.Drawing.Size(104, 41)
        Me.cmdTransArabic.TabIndex = 20
        Me.cmdTransArabic.Text = "Transaction Arabic"
        Me.cmdTransArabic.UseVisualStyleBackColor = True
        '
        'cmdArabic
        '
        Me.cmdArabic.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.cmdArabic.Location = New System.Drawing.Point(31, 18)
        Me.cmdArabic.Name = "cmdArabic"
        Me.cmdArabic.Size = New System.Drawing.Size(104, 40)
        Me.cmdArabic.TabIndex = 19
        Me.cmdArabic.Text = "Arabic Print"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button1)
        Me.GroupBox2.Controls.Add(Me.CmdTrans)
        Me.GroupBox2.Font = New System.Drawing.Font("PMingLiU", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(283, 186)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(163, 122)
        Me.GroupBox2.TabIndex = 19
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Normal"
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(31, 69)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(104, 39)
        Me.Button1.TabIndex = 15
        Me.Button1.Text = "Print Normal"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'CmdTrans
        '
        Me.CmdTrans.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.CmdTrans.Location = New System.Drawing.Point(31, 23)
        Me.CmdTrans.Name = "CmdTrans"
        Me.CmdTrans.Size = New System.Drawing.Size(104, 40)
        Me.CmdTrans.TabIndex = 14
        Me.CmdTrans.Text = "Transaction Print"
        '
        'Form1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 15)
        Me.ClientSize = New System.Drawing.Size(458, 387)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.List1)
        Me.Controls.Add(Me.CmdClose)
        Me.Controls.Add(Me.CmdOpen)
        Me.Controls.Add(Me.TxtPPStatus)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.OPOSPOSPrinter1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Caldanex OPOS Demo"
        CType(Me.OPOSPOSPrinter1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
