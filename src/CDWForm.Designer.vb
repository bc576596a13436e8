<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CDWForm
#Region "Windows フォーム デザイナで生成されたコード "

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()
    End Sub

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CDW1btnOpenDrawer As System.Windows.Forms.Button
    Public WithEvents CDW1DwState As System.Windows.Forms.TextBox
    Public WithEvents CDW1btnExplain As System.Windows.Forms.Button
    Public WithEvents CDW1RetValue2 As System.Windows.Forms.TextBox
    Public WithEvents CDW1RetValue1 As System.Windows.Forms.TextBox
    Public WithEvents btnClose As System.Windows.Forms.Button
    Public WithEvents CDW1 As AxOposCashDrawer_CCO.AxOPOSCashDrawer
    Public WithEvents CDW1static2 As System.Windows.Forms.Label
    Public WithEvents CDW1static1 As System.Windows.Forms.Label
    '同様に Windows フォーム デザイナが必要です。
    'コードは Windows フォーム デザイナを使用して変更できます。
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CDWForm))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CDW1btnOpenDrawer = New System.Windows.Forms.Button
        Me.CDW1DwState = New System.Windows.Forms.TextBox
        Me.CDW1btnExplain = New System.Windows.Forms.Button
        Me.CDW1RetValue2 = New System.Windows.Forms.TextBox
        Me.CDW1RetValue1 = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.CDW1 = New AxOposCashDrawer_CCO.AxOPOSCashDrawer
        Me.CDW1static2 = New System.Windows.Forms.Label
        Me.CDW1static1 = New System.Windows.Forms.Label
        Me.CDW1Group = New System.Windows.Forms.GroupBox
        Me.CDW2Group = New System.Windows.Forms.GroupBox
        Me.CDW2RetValue1 = New System.Windows.Forms.TextBox
        Me.CDW2static1 = New System.Windows.Forms.Label
        Me.CDW2btnOpenDrawer = New System.Windows.Forms.Button
        Me.CDW2static2 = New System.Windows.Forms.Label
        Me.CDW2 = New AxOposCashDrawer_CCO.AxOPOSCashDrawer
        Me.AxOPOSCashDrawer1 = New AxOposCashDrawer_CCO.AxOPOSCashDrawer
        Me.CDW2DwState = New System.Windows.Forms.TextBox
        Me.CDW2RetValue2 = New System.Windows.Forms.TextBox
        Me.CDW2btnExplain = New System.Windows.Forms.Button
        CType(Me.CDW1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CDW1Group.SuspendLayout()
        Me.CDW2Group.SuspendLayout()
        CType(Me.CDW2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AxOPOSCashDrawer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CDW1btnOpenDrawer
        '
        Me.CDW1btnOpenDrawer.BackColor = System.Drawing.SystemColors.Control
        Me.CDW1btnOpenDrawer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW1btnOpenDrawer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW1btnOpenDrawer.Location = New System.Drawing.Point(398, 68)
        Me.CDW1btnOpenDrawer.Name = "CDW1btnOpenDrawer"
        Me.CDW1btnOpenDrawer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1btnOpenDrawer.Size = New System.Drawing.Size(89, 28)
        Me.CDW1btnOpenDrawer.TabIndex = 5
        Me.CDW1btnOpenDrawer.Text = "OpenDrawer"
        Me.CDW1btnOpenDrawer.UseVisualStyleBackColor = False
        '
        'CDW1DwState
        '
        Me.CDW1DwState.AcceptsReturn = True
        Me.CDW1DwState.BackColor = System.Drawing.SystemColors.Window
        Me.CDW1DwState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CDW1DwState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CDW1DwState.Location = New System.Drawing.Point(230, 102)
        Me.CDW1DwState.MaxLength = 0
        Me.CDW1DwState.Multiline = True
        Me.CDW1DwState.Name = "CDW1DwState"
        Me.CDW1DwState.ReadOnly = True
        Me.CDW1DwState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1DwState.Size = New System.Drawing.Size(257, 28)
        Me.CDW1DwState.TabIndex = 4
        '
        'CDW1btnExplain
        '
        Me.CDW1btnExplain.BackColor = System.Drawing.SystemColors.Control
        Me.CDW1btnExplain.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW1btnExplain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW1btnExplain.Location = New System.Drawing.Point(398, 42)
        Me.CDW1btnExplain.Name = "CDW1btnExplain"
        Me.CDW1btnExplain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1btnExplain.Size = New System.Drawing.Size(89, 20)
        Me.CDW1btnExplain.TabIndex = 3
        Me.CDW1btnExplain.Text = "Detail"
        Me.CDW1btnExplain.UseVisualStyleBackColor = False
        '
        'CDW1RetValue2
        '
        Me.CDW1RetValue2.AcceptsReturn = True
        Me.CDW1RetValue2.BackColor = System.Drawing.SystemColors.Window
        Me.CDW1RetValue2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CDW1RetValue2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CDW1RetValue2.Location = New System.Drawing.Point(6, 42)
        Me.CDW1RetValue2.MaxLength = 0
        Me.CDW1RetValue2.Multiline = True
        Me.CDW1RetValue2.Name = "CDW1RetValue2"
        Me.CDW1RetValue2.ReadOnly = True
        Me.CDW1RetValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1RetValue2.Size = New System.Drawing.Size(393, 20)
        Me.CDW1RetValue2.TabIndex = 2
        '
        'CDW1RetValue1
        '
        Me.CDW1RetValue1.AcceptsReturn = True
        Me.CDW1RetValue1.BackColor = System.Drawing.SystemColors.Window
        Me.CDW1RetValue1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CDW1RetValue1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CDW1RetValue1.Location = New System.Drawing.Point(6, 18)
        Me.CDW1RetValue1.MaxLength = 0
        Me.CDW1RetValue1.Multiline = True
        Me.CDW1RetValue1.Name = "CDW1RetValue1"
        Me.CDW1RetValue1.ReadOnly = True
        Me.CDW1RetValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1RetValue1.Size = New System.Drawing.Size(481, 20)
        Me.CDW1RetValue1.TabIndex = 1
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.SystemColors.Control
        Me.btnClose.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnClose.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnClose.Location = New System.Drawing.Point(426, 312)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnClose.Size = New System.Drawing.Size(89, 28)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.UseVisualStyleBackColor = False
        '
        'CDW1
        '
        Me.CDW1.Enabled = True
        Me.CDW1.Location = New System.Drawing.Point(470, 82)
        Me.CDW1.Name = "CDW1"
        Me.CDW1.OcxState = CType(resources.GetObject("CDW1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CDW1.Size = New System.Drawing.Size(33, 33)
        Me.CDW1.TabIndex = 6
        '
        'CDW1static2
        '
        Me.CDW1static2.BackColor = System.Drawing.SystemColors.Control
        Me.CDW1static2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW1static2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW1static2.Location = New System.Drawing.Point(6, 102)
        Me.CDW1static2.Name = "CDW1static2"
        Me.CDW1static2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1static2.Size = New System.Drawing.Size(217, 28)
        Me.CDW1static2.TabIndex = 7
        '
        'CDW1static1
        '
        Me.CDW1static1.BackColor = System.Drawing.SystemColors.Control
        Me.CDW1static1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW1static1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW1static1.Location = New System.Drawing.Point(6, 68)
        Me.CDW1static1.Name = "CDW1static1"
        Me.CDW1static1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW1static1.Size = New System.Drawing.Size(393, 28)
        Me.CDW1static1.TabIndex = 6
        '
        'CDW1Group
        '
        Me.CDW1Group.Controls.Add(Me.CDW1RetValue1)
        Me.CDW1Group.Controls.Add(Me.CDW1static1)
        Me.CDW1Group.Controls.Add(Me.CDW1btnOpenDrawer)
        Me.CDW1Group.Controls.Add(Me.CDW1static2)
        Me.CDW1Group.Controls.Add(Me.CDW1)
        Me.CDW1Group.Controls.Add(Me.CDW1DwState)
        Me.CDW1Group.Controls.Add(Me.CDW1RetValue2)
        Me.CDW1Group.Controls.Add(Me.CDW1btnExplain)
        Me.CDW1Group.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW1Group.Location = New System.Drawing.Point(12, 12)
        Me.CDW1Group.Name = "CDW1Group"
        Me.CDW1Group.Size = New System.Drawing.Size(503, 144)
        Me.CDW1Group.TabIndex = 8
        Me.CDW1Group.TabStop = False
        Me.CDW1Group.Text = "CashDrawer1"
        '
        'CDW2Group
        '
        Me.CDW2Group.Controls.Add(Me.CDW2RetValue1)
        Me.CDW2Group.Controls.Add(Me.CDW2static1)
        Me.CDW2Group.Controls.Add(Me.CDW2btnOpenDrawer)
        Me.CDW2Group.Controls.Add(Me.CDW2static2)
        Me.CDW2Group.Controls.Add(Me.CDW2)
        Me.CDW2Group.Controls.Add(Me.AxOPOSCashDrawer1)
        Me.CDW2Group.Controls.Add(Me.CDW2DwState)
        Me.CDW2Group.Controls.Add(Me.CDW2RetValue2)
        Me.CDW2Group.Controls.Add(Me.CDW2btnExplain)
        Me.CDW2Group.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2Group.Location = New System.Drawing.Point(12, 162)
        Me.CDW2Group.Name = "CDW2Group"
        Me.CDW2Group.Size = New System.Drawing.Size(503, 144)
        Me.CDW2Group.TabIndex = 8
        Me.CDW2Group.TabStop = False
        Me.CDW2Group.Text = "CashDrawer2"
        '
        'CDW2RetValue1
        '
        Me.CDW2RetValue1.AcceptsReturn = True
        Me.CDW2RetValue1.BackColor = System.Drawing.SystemColors.Window
        Me.CDW2RetValue1.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CDW2RetValue1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2RetValue1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CDW2RetValue1.Location = New System.Drawing.Point(6, 18)
        Me.CDW2RetValue1.MaxLength = 0
        Me.CDW2RetValue1.Multiline = True
        Me.CDW2RetValue1.Name = "CDW2RetValue1"
        Me.CDW2RetValue1.ReadOnly = True
        Me.CDW2RetValue1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2RetValue1.Size = New System.Drawing.Size(481, 20)
        Me.CDW2RetValue1.TabIndex = 1
        '
        'CDW2static1
        '
        Me.CDW2static1.BackColor = System.Drawing.SystemColors.Control
        Me.CDW2static1.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW2static1.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2static1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW2static1.Location = New System.Drawing.Point(6, 68)
        Me.CDW2static1.Name = "CDW2static1"
        Me.CDW2static1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2static1.Size = New System.Drawing.Size(393, 28)
        Me.CDW2static1.TabIndex = 6
        '
        'CDW2btnOpenDrawer
        '
        Me.CDW2btnOpenDrawer.BackColor = System.Drawing.SystemColors.Control
        Me.CDW2btnOpenDrawer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW2btnOpenDrawer.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2btnOpenDrawer.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW2btnOpenDrawer.Location = New System.Drawing.Point(398, 68)
        Me.CDW2btnOpenDrawer.Name = "CDW2btnOpenDrawer"
        Me.CDW2btnOpenDrawer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2btnOpenDrawer.Size = New System.Drawing.Size(89, 28)
        Me.CDW2btnOpenDrawer.TabIndex = 5
        Me.CDW2btnOpenDrawer.Text = "OpenDrawer"
        Me.CDW2btnOpenDrawer.UseVisualStyleBackColor = False
        '
        'CDW2static2
        '
        Me.CDW2static2.BackColor = System.Drawing.SystemColors.Control
        Me.CDW2static2.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW2static2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2static2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW2static2.Location = New System.Drawing.Point(6, 102)
        Me.CDW2static2.Name = "CDW2static2"
        Me.CDW2static2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2static2.Size = New System.Drawing.Size(217, 28)
        Me.CDW2static2.TabIndex = 7
        '
        'CDW2
        '
        Me.CDW2.Enabled = True
        Me.CDW2.Location = New System.Drawing.Point(470, 82)
        Me.CDW2.Name = "CDW2"
        Me.CDW2.OcxState = CType(resources.GetObject("CDW2.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CDW2.Size = New System.Drawing.Size(33, 33)
        Me.CDW2.TabIndex = 6
        '
        'AxOPOSCashDrawer1
        '
        Me.AxOPOSCashDrawer1.Enabled = True
        Me.AxOPOSCashDrawer1.Location = New System.Drawing.Point(-147, 82)
        Me.AxOPOSCashDrawer1.Name = "AxOPOSCashDrawer1"
        Me.AxOPOSCashDrawer1.OcxState = CType(resources.GetObject("AxOPOSCashDrawer1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxOPOSCashDrawer1.Size = New System.Drawing.Size(33, 33)
        Me.AxOPOSCashDrawer1.TabIndex = 6
        '
        'CDW2DwState
        '
        Me.CDW2DwState.AcceptsReturn = True
        Me.CDW2DwState.BackColor = System.Drawing.SystemColors.Window
        Me.CDW2DwState.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CDW2DwState.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2DwState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CDW2DwState.Location = New System.Drawing.Point(230, 102)
        Me.CDW2DwState.MaxLength = 0
        Me.CDW2DwState.Multiline = True
        Me.CDW2DwState.Name = "CDW2DwState"
        Me.CDW2DwState.ReadOnly = True
        Me.CDW2DwState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2DwState.Size = New System.Drawing.Size(257, 28)
        Me.CDW2DwState.TabIndex = 4
        '
        'CDW2RetValue2
        '
        Me.CDW2RetValue2.AcceptsReturn = True
        Me.CDW2RetValue2.BackColor = System.Drawing.SystemColors.Window
        Me.CDW2RetValue2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.CDW2RetValue2.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2RetValue2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CDW2RetValue2.Location = New System.Drawing.Point(6, 42)
        Me.CDW2RetValue2.MaxLength = 0
        Me.CDW2RetValue2.Multiline = True
        Me.CDW2RetValue2.Name = "CDW2RetValue2"
        Me.CDW2RetValue2.ReadOnly = True
        Me.CDW2RetValue2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2RetValue2.Size = New System.Drawing.Size(393, 20)
        Me.CDW2RetValue2.TabIndex = 2
        '
        'CDW2btnExplain
        '
        Me.CDW2btnExplain.BackColor = System.Drawing.SystemColors.Control
        Me.CDW2btnExplain.Cursor = System.Windows.Forms.Cursors.Default
        Me.CDW2btnExplain.Font = New System.Drawing.Font("MS UI Gothic", 9.0!)
        Me.CDW2btnExplain.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CDW2btnExplain.Location = New System.Drawing.Point(398, 42)
        Me.CDW2btnExplain.Name = "CDW2btnExplain"
        Me.CDW2btnExplain.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CDW2btnExplain.Size = New System.Drawing.Size(89, 20)
        Me.CDW2btnExplain.TabIndex = 3
        Me.CDW2btnExplain.Text = "Detail"
        Me.CDW2btnExplain.UseVisualStyleBackColor = False
        '
        'CDWForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(534, 373)
        Me.ControlBox = False
        Me.Controls.Add(Me.CDW2Group)
        Me.Controls.Add(Me.CDW1Group)
        Me.Controls.Add(Me.btnClose)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Location = New System.Drawing.Point(3, 29)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CDWForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        CType(Me.CDW1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CDW1Group.ResumeLayout(False)
        Me.CDW1Group.PerformLayout()
        Me.CDW2Group.ResumeLayout(False)
        Me.CDW2Group.PerformLayout()
        CType(Me.CDW2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AxOPOSCashDrawer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents CDW1Group As System.Windows.Forms.GroupBox
    Friend WithEvents CDW2Group As System.Windows.Forms.GroupBox
    Public WithEvents CDW2RetValue1 As System.Windows.Forms.TextBox
    Public WithEvents CDW2static1 As System.Windows.Forms.Label
    Public WithEvents CDW2btnOpenDrawer As System.Windows.Forms.Button
    Public WithEvents CDW2static2 As System.Windows.Forms.Label
    Public WithEvents AxOPOSCashDrawer1 As AxOposCashDrawer_CCO.AxOPOSCashDrawer
    Public WithEvents CDW2DwState As System.Windows.Forms.TextBox
    Public WithEvents CDW2RetValue2 As System.Windows.Forms.TextBox
    Public WithEvents CDW2btnExplain As System.Windows.Forms.Button
    Public WithEvents CDW2 As AxOposCashDrawer_CCO.AxOPOSCashDrawer
#End Region
End Class
