Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Friend Class ExplainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents btnOK As System.Windows.Forms.Button
    Public WithEvents Static2 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(ExplainForm))
        Me.components = New System.ComponentModel.Container
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.btnOK = New System.Windows.Forms.Button
        Me.Static2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'ToolTip1
        '
        Me.ToolTip1.Active = True
        '
        'ExplainForm
        '
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Text = "Form2"
        Me.ClientSize = New System.Drawing.Size(511, 195)
        Me.Location = New System.Drawing.Point(3, 29)
        Me.ControlBox = False
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Enabled = True
        Me.KeyPreview = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.HelpButton = False
        Me.WindowState = System.Windows.Forms.FormWindowState.Normal
        Me.Name = "ExplainForm"
        '
        'btnOK
        '
        Me.btnOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.btnOK.Text = "CLOSE"
        Me.btnOK.Size = New System.Drawing.Size(89, 28)
        Me.btnOK.Location = New System.Drawing.Point(408, 160)
        Me.btnOK.TabIndex = 1
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.CausesValidation = True
        Me.btnOK.Enabled = True
        Me.btnOK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnOK.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnOK.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnOK.TabStop = True
        Me.btnOK.Name = "btnOK"
        '
        'Static2
        '
        Me.Static2.Size = New System.Drawing.Size(473, 97)
        Me.Static2.Location = New System.Drawing.Point(16, 24)
        Me.Static2.TabIndex = 0
        Me.Static2.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.Static2.BackColor = System.Drawing.SystemColors.Control
        Me.Static2.Enabled = True
        Me.Static2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Static2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Static2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Static2.UseMnemonic = True
        Me.Static2.Visible = True
        Me.Static2.AutoSize = False
        Me.Static2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Static2.Name = "Static2"
        Me.Controls.Add(btnOK)
        Me.Controls.Add(Static2)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
