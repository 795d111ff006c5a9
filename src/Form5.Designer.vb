<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form5
    Inherits System.Windows.Forms.Form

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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RadioButtonUS = New System.Windows.Forms.RadioButton()
        Me.RadioButtonSI = New System.Windows.Forms.RadioButton()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(420, 20)
        Me.Label1.Text = "Unit system of the new project (times are in flight hours):"
        '
        'RadioButtonUS
        '
        Me.RadioButtonUS.Location = New System.Drawing.Point(24, 40)
        Me.RadioButtonUS.Name = "RadioButtonUS"
        Me.RadioButtonUS.Size = New System.Drawing.Size(408, 22)
        Me.RadioButtonUS.TabIndex = 0
        Me.RadioButtonUS.Text = "US: crack size in inches, stress in ksi, Kc in ksi*(in)^1/2"
        '
        'RadioButtonSI
        '
        Me.RadioButtonSI.Location = New System.Drawing.Point(24, 68)
        Me.RadioButtonSI.Name = "RadioButtonSI"
        Me.RadioButtonSI.Size = New System.Drawing.Size(408, 22)
        Me.RadioButtonSI.TabIndex = 1
        Me.RadioButtonSI.Text = "SI: crack size in mm, stress in MPa, Kc in MPa*(m)^1/2"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(352, 104)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(80, 28)
        Me.OK_Button.TabIndex = 2
        Me.OK_Button.Text = "OK"
        '
        'Form5
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(444, 144)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButtonUS)
        Me.Controls.Add(Me.RadioButtonSI)
        Me.Controls.Add(Me.OK_Button)
        Me.ControlBox = False
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form5"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "New project: unit system"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RadioButtonUS As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonSI As System.Windows.Forms.RadioButton
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
