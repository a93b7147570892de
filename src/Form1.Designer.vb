<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
    Public WithEvents wWeb As System.Windows.Forms.WebBrowser
    Public WithEvents cboURL As System.Windows.Forms.ComboBox
    Public WithEvents cmdHome As System.Windows.Forms.Button
    Public WithEvents cmdStop As System.Windows.Forms.Button
    Public WithEvents cmdForward As System.Windows.Forms.Button
    Public WithEvents cmdBack As System.Windows.Forms.Button
    Public WithEvents lbCaption As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.wWeb = New System.Windows.Forms.WebBrowser
		Me.cboURL = New System.Windows.Forms.ComboBox
		Me.cmdHome = New System.Windows.Forms.Button
		Me.cmdStop = New System.Windows.Forms.Button
		Me.cmdForward = New System.Windows.Forms.Button
		Me.cmdBack = New System.Windows.Forms.Button
		Me.lbCaption = New System.Windows.Forms.Label
		Me.CmdGo = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.ListBox1 = New System.Windows.Forms.ListBox
		Me.SuspendLayout()
		'
		'wWeb
		'
		Me.wWeb.Location = New System.Drawing.Point(8, 72)
		Me.wWeb.Name = "wWeb"
		Me.wWeb.Size = New System.Drawing.Size(396, 235)
		Me.wWeb.TabIndex = 6
		'
		'cboURL
		'
		Me.cboURL.BackColor = System.Drawing.SystemColors.Window
		Me.cboURL.Cursor = System.Windows.Forms.Cursors.Default
		Me.cboURL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cboURL.ForeColor = System.Drawing.SystemColors.WindowText
		Me.cboURL.Location = New System.Drawing.Point(56, 40)
		Me.cboURL.Name = "cboURL"
		Me.cboURL.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cboURL.Size = New System.Drawing.Size(273, 22)
		Me.cboURL.TabIndex = 5
		'
		'cmdHome
		'
		Me.cmdHome.BackColor = System.Drawing.SystemColors.Control
		Me.cmdHome.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdHome.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdHome.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdHome.Location = New System.Drawing.Point(248, 0)
		Me.cmdHome.Name = "cmdHome"
		Me.cmdHome.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdHome.Size = New System.Drawing.Size(81, 33)
		Me.cmdHome.TabIndex = 3
		Me.cmdHome.Text = "Home"
		Me.cmdHome.UseVisualStyleBackColor = False
		'
		'cmdStop
		'
		Me.cmdStop.BackColor = System.Drawing.SystemColors.Control
		Me.cmdStop.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdStop.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdStop.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdStop.Location = New System.Drawing.Point(168, 0)
		Me.cmdStop.Name = "cmdStop"
		Me.cmdStop.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdStop.Size = New System.Drawing.Size(81, 33)
		Me.cmdStop.TabIndex = 2
		Me.cmdStop.Text = "Stop"
		Me.cmdStop.UseVisualStyleBackColor = False
		'
		'cmdForward
		'
		Me.cmdForward.BackColor = System.Drawing.SystemColors.Control
		Me.cmdForward.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdForward.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdForward.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdForward.Location = New System.Drawing.Point(88, 0)
		Me.cmdForward.Name = "cmdForward"
		Me.cmdForward.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdForward.Size = New System.Drawing.Size(81, 33)
		Me.cmdForward.TabIndex = 1
		Me.cmdForward.Text = "Forward"
		Me.cmdForward.UseVisualStyleBackColor = False
		'
		'cmdBack
		'
		Me.cmdBack.BackColor = System.Drawing.SystemColors.Control
		Me.cmdBack.Cursor = System.Windows.Forms.Cursors.Default
		Me.cmdBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.cmdBack.ForeColor = System.Drawing.SystemColors.ControlText
		Me.cmdBack.Location = New System.Drawing.Point(8, 0)
		Me.cmdBack.Name = "cmdBack"
		Me.cmdBack.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.cmdBack.Size = New System.Drawing.Size(81, 33)
		Me.cmdBack.TabIndex = 0
		Me.cmdBack.Text = "Back"
		Me.cmdBack.UseVisualStyleBackColor = False
		'
		'lbCaption
		'
		Me.lbCaption.AutoSize = True
		Me.lbCaption.BackColor = System.Drawing.SystemColors.Control
		Me.lbCaption.Cursor = System.Windows.Forms.Cursors.Default
		Me.lbCaption.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.lbCaption.ForeColor = System.Drawing.SystemColors.ControlText
		Me.lbCaption.Location = New System.Drawing.Point(8, 40)
		Me.lbCaption.Name = "lbCaption"
		Me.lbCaption.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.lbCaption.Size = New System.Drawing.Size(52, 14)
		Me.lbCaption.TabIndex = 4
		Me.lbCaption.Text = "Address:"
		'
		'CmdGo
		'
		Me.CmdGo.Location = New System.Drawing.Point(335, 34)
		Me.CmdGo.Name = "CmdGo"
		Me.CmdGo.Size = New System.Drawing.Size(66, 33)
		Me.CmdGo.TabIndex = 7
		Me.CmdGo.Text = "Go"
		Me.CmdGo.UseVisualStyleBackColor = True
		'
		'Button1
		'
		Me.Button1.Location = New System.Drawing.Point(346, 9)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(54, 23)
		Me.Button1.TabIndex = 8
		Me.Button1.Text = "Button1"
		Me.Button1.UseVisualStyleBackColor = True
		'
		'ListBox1
		'
		Me.ListBox1.FormattingEnabled = True
		Me.ListBox1.ItemHeight = 14
		Me.ListBox1.Location = New System.Drawing.Point(419, 57)
		Me.ListBox1.Name = "ListBox1"
		Me.ListBox1.Size = New System.Drawing.Size(102, 172)
		Me.ListBox1.TabIndex = 9
		'
		'Form1
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.SystemColors.Control
		Me.ClientSize = New System.Drawing.Size(545, 319)
		Me.Controls.Add(Me.ListBox1)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.CmdGo)
		Me.Controls.Add(Me.wWeb)
		Me.Controls.Add(Me.cboURL)
		Me.Controls.Add(Me.cmdHome)
		Me.Controls.Add(Me.cmdStop)
		Me.Controls.Add(Me.cmdForward)
		Me.Controls.Add(Me.cmdBack)
		Me.Controls.Add(Me.lbCaption)
		Me.Cursor = System.Windows.Forms.Cursors.Default
		Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "Form1"
		Me.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.Text = "Web Browser Control Tutorial"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents CmdGo As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
#End Region
End Class
