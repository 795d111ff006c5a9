<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGetLog
#Region "Windows Form Designer generated code "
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
	Public WithEvents Command5 As System.Windows.Forms.Button
	Public WithEvents Text_Name As System.Windows.Forms.TextBox
	Public WithEvents Text11 As System.Windows.Forms.TextBox
	Public WithEvents Text10 As System.Windows.Forms.TextBox
	Public WithEvents Text2 As System.Windows.Forms.TextBox
	Public WithEvents Text1 As System.Windows.Forms.TextBox
	Public WithEvents Text9 As System.Windows.Forms.TextBox
	Public WithEvents Text8 As System.Windows.Forms.TextBox
	Public WithEvents Text7 As System.Windows.Forms.TextBox
	Public WithEvents Text6 As System.Windows.Forms.TextBox
	Public WithEvents Text5 As System.Windows.Forms.TextBox
	Public WithEvents Text4 As System.Windows.Forms.TextBox
	Public WithEvents Text3 As System.Windows.Forms.TextBox
	Public WithEvents Label8 As System.Windows.Forms.Label
	Public WithEvents Label7 As System.Windows.Forms.Label
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents Label1 As System.Windows.Forms.Label
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Me.components = New System.ComponentModel.Container()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGetLog))
Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
Me.Command5 = New System.Windows.Forms.Button()
Me.Text_Name = New System.Windows.Forms.TextBox()
Me.Text11 = New System.Windows.Forms.TextBox()
Me.Text10 = New System.Windows.Forms.TextBox()
Me.Text2 = New System.Windows.Forms.TextBox()
Me.Text1 = New System.Windows.Forms.TextBox()
Me.Text9 = New System.Windows.Forms.TextBox()
Me.Text8 = New System.Windows.Forms.TextBox()
Me.Text7 = New System.Windows.Forms.TextBox()
Me.Text6 = New System.Windows.Forms.TextBox()
Me.Text5 = New System.Windows.Forms.TextBox()
Me.Text4 = New System.Windows.Forms.TextBox()
Me.Text3 = New System.Windows.Forms.TextBox()
Me.Label8 = New System.Windows.Forms.Label()
Me.Label7 = New System.Windows.Forms.Label()
Me.Label6 = New System.Windows.Forms.Label()
Me.Label5 = New System.Windows.Forms.Label()
Me.Label4 = New System.Windows.Forms.Label()
Me.Label3 = New System.Windows.Forms.Label()
Me.Label2 = New System.Windows.Forms.Label()
Me.Label1 = New System.Windows.Forms.Label()
Me.SuspendLayout()
Me.Command5.BackColor = System.Drawing.SystemColors.Control
Me.Command5.Cursor = System.Windows.Forms.Cursors.Default
Me.Command5.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Command5.ForeColor = System.Drawing.SystemColors.ControlText
Me.Command5.Location = New System.Drawing.Point(488, 8)
Me.Command5.Margin = New System.Windows.Forms.Padding(2)
Me.Command5.Name = "Command5"
Me.Command5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Command5.Size = New System.Drawing.Size(61, 53)
Me.Command5.TabIndex = 20
Me.Command5.Text = "OK"
Me.Command5.UseVisualStyleBackColor = False
Me.Text_Name.AcceptsReturn = True
Me.Text_Name.BackColor = System.Drawing.SystemColors.Window
Me.Text_Name.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text_Name.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text_Name.ForeColor = System.Drawing.Color.Blue
Me.Text_Name.Location = New System.Drawing.Point(112, 83)
Me.Text_Name.Margin = New System.Windows.Forms.Padding(2)
Me.Text_Name.MaxLength = 0
Me.Text_Name.Name = "Text_Name"
Me.Text_Name.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text_Name.Size = New System.Drawing.Size(260, 21)
Me.Text_Name.TabIndex = 15
Me.Text_Name.Visible = False
Me.Text11.AcceptsReturn = True
Me.Text11.BackColor = System.Drawing.SystemColors.Window
Me.Text11.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text11.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text11.Location = New System.Drawing.Point(375, 45)
Me.Text11.Margin = New System.Windows.Forms.Padding(2)
Me.Text11.MaxLength = 0
Me.Text11.Name = "Text11"
Me.Text11.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text11.Size = New System.Drawing.Size(24, 26)
Me.Text11.TabIndex = 13
Me.Text10.AcceptsReturn = True
Me.Text10.BackColor = System.Drawing.SystemColors.Window
Me.Text10.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text10.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text10.Location = New System.Drawing.Point(349, 45)
Me.Text10.Margin = New System.Windows.Forms.Padding(2)
Me.Text10.MaxLength = 0
Me.Text10.Name = "Text10"
Me.Text10.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text10.Size = New System.Drawing.Size(24, 26)
Me.Text10.TabIndex = 12
Me.Text2.AcceptsReturn = True
Me.Text2.BackColor = System.Drawing.SystemColors.Window
Me.Text2.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text2.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text2.Location = New System.Drawing.Point(139, 45)
Me.Text2.Margin = New System.Windows.Forms.Padding(2)
Me.Text2.MaxLength = 0
Me.Text2.Name = "Text2"
Me.Text2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text2.Size = New System.Drawing.Size(24, 26)
Me.Text2.TabIndex = 8
Me.Text1.AcceptsReturn = True
Me.Text1.BackColor = System.Drawing.SystemColors.Window
Me.Text1.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text1.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text1.Location = New System.Drawing.Point(112, 45)
Me.Text1.Margin = New System.Windows.Forms.Padding(2)
Me.Text1.MaxLength = 0
Me.Text1.Name = "Text1"
Me.Text1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text1.Size = New System.Drawing.Size(24, 26)
Me.Text1.TabIndex = 7
Me.Text9.AcceptsReturn = True
Me.Text9.BackColor = System.Drawing.SystemColors.Window
Me.Text9.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text9.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text9.Location = New System.Drawing.Point(244, 45)
Me.Text9.Margin = New System.Windows.Forms.Padding(2)
Me.Text9.MaxLength = 0
Me.Text9.Name = "Text9"
Me.Text9.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text9.Size = New System.Drawing.Size(24, 26)
Me.Text9.TabIndex = 6
Me.Text8.AcceptsReturn = True
Me.Text8.BackColor = System.Drawing.SystemColors.Window
Me.Text8.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text8.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text8.Location = New System.Drawing.Point(165, 45)
Me.Text8.Margin = New System.Windows.Forms.Padding(2)
Me.Text8.MaxLength = 0
Me.Text8.Name = "Text8"
Me.Text8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text8.Size = New System.Drawing.Size(24, 26)
Me.Text8.TabIndex = 5
Me.Text7.AcceptsReturn = True
Me.Text7.BackColor = System.Drawing.SystemColors.Window
Me.Text7.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text7.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text7.Location = New System.Drawing.Point(270, 45)
Me.Text7.Margin = New System.Windows.Forms.Padding(2)
Me.Text7.MaxLength = 0
Me.Text7.Name = "Text7"
Me.Text7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text7.Size = New System.Drawing.Size(24, 26)
Me.Text7.TabIndex = 4
Me.Text6.AcceptsReturn = True
Me.Text6.BackColor = System.Drawing.SystemColors.Window
Me.Text6.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text6.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text6.Location = New System.Drawing.Point(322, 45)
Me.Text6.Margin = New System.Windows.Forms.Padding(2)
Me.Text6.MaxLength = 0
Me.Text6.Name = "Text6"
Me.Text6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text6.Size = New System.Drawing.Size(24, 26)
Me.Text6.TabIndex = 3
Me.Text5.AcceptsReturn = True
Me.Text5.BackColor = System.Drawing.SystemColors.Window
Me.Text5.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text5.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text5.Location = New System.Drawing.Point(218, 45)
Me.Text5.Margin = New System.Windows.Forms.Padding(2)
Me.Text5.MaxLength = 0
Me.Text5.Name = "Text5"
Me.Text5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text5.Size = New System.Drawing.Size(24, 26)
Me.Text5.TabIndex = 2
Me.Text4.AcceptsReturn = True
Me.Text4.BackColor = System.Drawing.SystemColors.Window
Me.Text4.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text4.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text4.Location = New System.Drawing.Point(191, 45)
Me.Text4.Margin = New System.Windows.Forms.Padding(2)
Me.Text4.MaxLength = 0
Me.Text4.Name = "Text4"
Me.Text4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text4.Size = New System.Drawing.Size(24, 26)
Me.Text4.TabIndex = 1
Me.Text3.AcceptsReturn = True
Me.Text3.BackColor = System.Drawing.SystemColors.Window
Me.Text3.Cursor = System.Windows.Forms.Cursors.IBeam
Me.Text3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Text3.ForeColor = System.Drawing.SystemColors.WindowText
Me.Text3.Location = New System.Drawing.Point(296, 45)
Me.Text3.Margin = New System.Windows.Forms.Padding(2)
Me.Text3.MaxLength = 0
Me.Text3.Name = "Text3"
Me.Text3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Text3.Size = New System.Drawing.Size(24, 26)
Me.Text3.TabIndex = 0
Me.Label8.BackColor = System.Drawing.SystemColors.Control
Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
Me.Label8.Font = New System.Drawing.Font("Arial", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label8.ForeColor = System.Drawing.Color.Black
Me.Label8.Location = New System.Drawing.Point(112, 153)
Me.Label8.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label8.Name = "Label8"
Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label8.Size = New System.Drawing.Size(343, 20)
Me.Label8.TabIndex = 19
Me.Label8.Text = "j.smith@lab.example"
Me.Label7.BackColor = System.Drawing.SystemColors.Control
Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
Me.Label7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label7.ForeColor = System.Drawing.Color.Blue
Me.Label7.Location = New System.Drawing.Point(46, 154)
Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label7.Name = "Label7"
Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label7.Size = New System.Drawing.Size(62, 20)
Me.Label7.TabIndex = 18
Me.Label7.Text = "Contact:"
Me.Label6.BackColor = System.Drawing.SystemColors.Control
Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
Me.Label6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label6.ForeColor = System.Drawing.Color.Blue
Me.Label6.Location = New System.Drawing.Point(53, 132)
Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label6.Name = "Label6"
Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label6.Size = New System.Drawing.Size(472, 20)
Me.Label6.TabIndex = 17
Me.Label6.Text = "When asking for the activation code, please give your installation number."
Me.Label5.BackColor = System.Drawing.SystemColors.Control
Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
Me.Label5.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label5.ForeColor = System.Drawing.Color.Red
Me.Label5.Location = New System.Drawing.Point(7, 132)
Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label5.Name = "Label5"
Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label5.Size = New System.Drawing.Size(67, 20)
Me.Label5.TabIndex = 16
Me.Label5.Text = "NOTE : "
Me.Label4.BackColor = System.Drawing.SystemColors.Control
Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
Me.Label4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label4.Location = New System.Drawing.Point(20, 85)
Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label4.Name = "Label4"
Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label4.Size = New System.Drawing.Size(97, 20)
Me.Label4.TabIndex = 14
Me.Label4.Text = "Your name :"
Me.Label4.Visible = False
Me.Label3.BackColor = System.Drawing.SystemColors.Control
Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
Me.Label3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label3.Location = New System.Drawing.Point(20, 12)
Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label3.Name = "Label3"
Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label3.Size = New System.Drawing.Size(128, 23)
Me.Label3.TabIndex = 11
Me.Label3.Text = "Installation number :"
Me.Label2.BackColor = System.Drawing.SystemColors.Control
Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
Me.Label2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
Me.Label2.Location = New System.Drawing.Point(6, 46)
Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label2.Name = "Label2"
Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label2.Size = New System.Drawing.Size(116, 21)
Me.Label2.TabIndex = 10
Me.Label2.Text = "Activation code"
Me.Label1.BackColor = System.Drawing.SystemColors.Control
Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
Me.Label1.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.Label1.ForeColor = System.Drawing.Color.Red
Me.Label1.Location = New System.Drawing.Point(152, 8)
Me.Label1.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
Me.Label1.Name = "Label1"
Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.Label1.Size = New System.Drawing.Size(199, 26)
Me.Label1.TabIndex = 9
Me.Label1.Text = "Label1"
Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.BackColor = System.Drawing.SystemColors.Control
Me.ClientSize = New System.Drawing.Size(557, 182)
Me.ControlBox = False
Me.Controls.Add(Me.Command5)
Me.Controls.Add(Me.Text_Name)
Me.Controls.Add(Me.Text11)
Me.Controls.Add(Me.Text10)
Me.Controls.Add(Me.Text2)
Me.Controls.Add(Me.Text1)
Me.Controls.Add(Me.Text9)
Me.Controls.Add(Me.Text8)
Me.Controls.Add(Me.Text7)
Me.Controls.Add(Me.Text6)
Me.Controls.Add(Me.Text5)
Me.Controls.Add(Me.Text4)
Me.Controls.Add(Me.Text3)
Me.Controls.Add(Me.Label8)
Me.Controls.Add(Me.Label7)
Me.Controls.Add(Me.Label6)
Me.Controls.Add(Me.Label5)
Me.Controls.Add(Me.Label4)
Me.Controls.Add(Me.Label3)
Me.Controls.Add(Me.Label2)
Me.Controls.Add(Me.Label1)
Me.Cursor = System.Windows.Forms.Cursors.Default
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Location = New System.Drawing.Point(4, 23)
Me.Margin = New System.Windows.Forms.Padding(2)
Me.Name = "frmGetLog"
Me.RightToLeft = System.Windows.Forms.RightToLeft.No
Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
Me.Text = "FracRisk registration"
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
#End Region 
End Class
