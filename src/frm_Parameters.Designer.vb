<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Parameters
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
        Me.GroupBoxTime = New System.Windows.Forms.GroupBox()
        Me.LabelStart = New System.Windows.Forms.Label()
        Me.StartTime = New System.Windows.Forms.TextBox()
        Me.LabelFinal = New System.Windows.Forms.Label()
        Me.FinalTime = New System.Windows.Forms.TextBox()
        Me.GroupBoxKc = New System.Windows.Forms.GroupBox()
        Me.KcConstant = New System.Windows.Forms.RadioButton()
        Me.KcVariable = New System.Windows.Forms.RadioButton()
        Me.LabelYield = New System.Windows.Forms.Label()
        Me.YieldStrength = New System.Windows.Forms.TextBox()
        Me.LabelKcMean = New System.Windows.Forms.Label()
        Me.KcMean = New System.Windows.Forms.TextBox()
        Me.LabelKcStd = New System.Windows.Forms.Label()
        Me.KcStd = New System.Windows.Forms.TextBox()
        Me.LabelKcStep = New System.Windows.Forms.Label()
        Me.KcStep = New System.Windows.Forms.TextBox()
        Me.LabelKcMax = New System.Windows.Forms.Label()
        Me.KcMax = New System.Windows.Forms.TextBox()
        Me.GroupBoxInsp = New System.Windows.Forms.GroupBox()
        Me.HasInspections = New System.Windows.Forms.CheckBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.LabelTimes = New System.Windows.Forms.Label()
        Me.InspectionPanel = New System.Windows.Forms.Panel()
        Me.LabelPOI = New System.Windows.Forms.Label()
        Me.POI = New System.Windows.Forms.TextBox()
        Me.LabelPOD = New System.Windows.Forms.Label()
        Me.PODLognormal = New System.Windows.Forms.RadioButton()
        Me.PODTabulated = New System.Windows.Forms.RadioButton()
        Me.LabelMu = New System.Windows.Forms.Label()
        Me.MU = New System.Windows.Forms.TextBox()
        Me.LabelSigma = New System.Windows.Forms.Label()
        Me.SIGMA = New System.Windows.Forms.TextBox()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.GroupBoxTime.SuspendLayout()
        Me.GroupBoxKc.SuspendLayout()
        Me.GroupBoxInsp.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxTime
        '
        Me.GroupBoxTime.Controls.Add(Me.LabelStart)
        Me.GroupBoxTime.Controls.Add(Me.StartTime)
        Me.GroupBoxTime.Controls.Add(Me.LabelFinal)
        Me.GroupBoxTime.Controls.Add(Me.FinalTime)
        Me.GroupBoxTime.Location = New System.Drawing.Point(12, 12)
        Me.GroupBoxTime.Size = New System.Drawing.Size(340, 90)
        Me.GroupBoxTime.Text = "Analysis time"
        Me.GroupBoxTime.Name = "GroupBoxTime"
        Me.GroupBoxTime.TabIndex = 0
        '
        'LabelStart
        '
        Me.LabelStart.Location = New System.Drawing.Point(10, 25)
        Me.LabelStart.Size = New System.Drawing.Size(200, 20)
        Me.LabelStart.Text = "Start time:"
        Me.LabelStart.Name = "LabelStart"
        '
        'StartTime
        '
        Me.StartTime.Location = New System.Drawing.Point(220, 22)
        Me.StartTime.Size = New System.Drawing.Size(100, 20)
        Me.StartTime.TabIndex = 0
        Me.StartTime.Name = "StartTime"
        '
        'LabelFinal
        '
        Me.LabelFinal.Location = New System.Drawing.Point(10, 55)
        Me.LabelFinal.Size = New System.Drawing.Size(200, 20)
        Me.LabelFinal.Text = "Final time:"
        Me.LabelFinal.Name = "LabelFinal"
        '
        'FinalTime
        '
        Me.FinalTime.Location = New System.Drawing.Point(220, 52)
        Me.FinalTime.Size = New System.Drawing.Size(100, 20)
        Me.FinalTime.TabIndex = 1
        Me.FinalTime.Name = "FinalTime"
        '
        'GroupBoxKc
        '
        Me.GroupBoxKc.Controls.Add(Me.KcConstant)
        Me.GroupBoxKc.Controls.Add(Me.KcVariable)
        Me.GroupBoxKc.Controls.Add(Me.LabelYield)
        Me.GroupBoxKc.Controls.Add(Me.YieldStrength)
        Me.GroupBoxKc.Controls.Add(Me.LabelKcMean)
        Me.GroupBoxKc.Controls.Add(Me.KcMean)
        Me.GroupBoxKc.Controls.Add(Me.LabelKcStd)
        Me.GroupBoxKc.Controls.Add(Me.KcStd)
        Me.GroupBoxKc.Controls.Add(Me.LabelKcStep)
        Me.GroupBoxKc.Controls.Add(Me.KcStep)
        Me.GroupBoxKc.Controls.Add(Me.LabelKcMax)
        Me.GroupBoxKc.Controls.Add(Me.KcMax)
        Me.GroupBoxKc.Location = New System.Drawing.Point(12, 110)
        Me.GroupBoxKc.Size = New System.Drawing.Size(340, 250)
        Me.GroupBoxKc.Text = "Fracture toughness"
        Me.GroupBoxKc.Name = "GroupBoxKc"
        Me.GroupBoxKc.TabIndex = 1
        '
        'KcConstant
        '
        Me.KcConstant.Location = New System.Drawing.Point(10, 22)
        Me.KcConstant.Size = New System.Drawing.Size(320, 22)
        Me.KcConstant.Text = "Constant: residual strength curve"
        Me.KcConstant.TabIndex = 0
        Me.KcConstant.Name = "KcConstant"
        '
        'KcVariable
        '
        Me.KcVariable.Location = New System.Drawing.Point(10, 46)
        Me.KcVariable.Size = New System.Drawing.Size(320, 22)
        Me.KcVariable.Text = "Variable: Kc distribution and beta factors"
        Me.KcVariable.TabIndex = 1
        Me.KcVariable.Name = "KcVariable"
        '
        'LabelYield
        '
        Me.LabelYield.Location = New System.Drawing.Point(10, 82)
        Me.LabelYield.Size = New System.Drawing.Size(205, 20)
        Me.LabelYield.Text = "Yield strength:"
        Me.LabelYield.Name = "LabelYield"
        '
        'YieldStrength
        '
        Me.YieldStrength.Location = New System.Drawing.Point(220, 79)
        Me.YieldStrength.Size = New System.Drawing.Size(100, 20)
        Me.YieldStrength.TabIndex = 2
        Me.YieldStrength.Name = "YieldStrength"
        '
        'LabelKcMean
        '
        Me.LabelKcMean.Location = New System.Drawing.Point(10, 112)
        Me.LabelKcMean.Size = New System.Drawing.Size(205, 20)
        Me.LabelKcMean.Text = "Mean Kc:"
        Me.LabelKcMean.Name = "LabelKcMean"
        '
        'KcMean
        '
        Me.KcMean.Location = New System.Drawing.Point(220, 109)
        Me.KcMean.Size = New System.Drawing.Size(100, 20)
        Me.KcMean.TabIndex = 3
        Me.KcMean.Name = "KcMean"
        '
        'LabelKcStd
        '
        Me.LabelKcStd.Location = New System.Drawing.Point(10, 142)
        Me.LabelKcStd.Size = New System.Drawing.Size(205, 20)
        Me.LabelKcStd.Text = "Kc standard deviation:"
        Me.LabelKcStd.Name = "LabelKcStd"
        '
        'KcStd
        '
        Me.KcStd.Location = New System.Drawing.Point(220, 139)
        Me.KcStd.Size = New System.Drawing.Size(100, 20)
        Me.KcStd.TabIndex = 4
        Me.KcStd.Name = "KcStd"
        '
        'LabelKcStep
        '
        Me.LabelKcStep.Location = New System.Drawing.Point(10, 172)
        Me.LabelKcStep.Size = New System.Drawing.Size(205, 20)
        Me.LabelKcStep.Text = "Kc step:"
        Me.LabelKcStep.Name = "LabelKcStep"
        '
        'KcStep
        '
        Me.KcStep.Location = New System.Drawing.Point(220, 169)
        Me.KcStep.Size = New System.Drawing.Size(100, 20)
        Me.KcStep.TabIndex = 5
        Me.KcStep.Name = "KcStep"
        '
        'LabelKcMax
        '
        Me.LabelKcMax.Location = New System.Drawing.Point(10, 202)
        Me.LabelKcMax.Size = New System.Drawing.Size(205, 20)
        Me.LabelKcMax.Text = "Largest Kc:"
        Me.LabelKcMax.Name = "LabelKcMax"
        '
        'KcMax
        '
        Me.KcMax.Location = New System.Drawing.Point(220, 199)
        Me.KcMax.Size = New System.Drawing.Size(100, 20)
        Me.KcMax.TabIndex = 6
        Me.KcMax.Name = "KcMax"
        '
        'GroupBoxInsp
        '
        Me.GroupBoxInsp.Controls.Add(Me.HasInspections)
        Me.GroupBoxInsp.Controls.Add(Me.ComboBox1)
        Me.GroupBoxInsp.Controls.Add(Me.LabelTimes)
        Me.GroupBoxInsp.Controls.Add(Me.InspectionPanel)
        Me.GroupBoxInsp.Controls.Add(Me.LabelPOI)
        Me.GroupBoxInsp.Controls.Add(Me.POI)
        Me.GroupBoxInsp.Controls.Add(Me.LabelPOD)
        Me.GroupBoxInsp.Controls.Add(Me.PODLognormal)
        Me.GroupBoxInsp.Controls.Add(Me.PODTabulated)
        Me.GroupBoxInsp.Controls.Add(Me.LabelMu)
        Me.GroupBoxInsp.Controls.Add(Me.MU)
        Me.GroupBoxInsp.Controls.Add(Me.LabelSigma)
        Me.GroupBoxInsp.Controls.Add(Me.SIGMA)
        Me.GroupBoxInsp.Location = New System.Drawing.Point(364, 12)
        Me.GroupBoxInsp.Size = New System.Drawing.Size(344, 470)
        Me.GroupBoxInsp.Text = "Inspections"
        Me.GroupBoxInsp.Name = "GroupBoxInsp"
        Me.GroupBoxInsp.TabIndex = 2
        '
        'HasInspections
        '
        Me.HasInspections.Location = New System.Drawing.Point(10, 22)
        Me.HasInspections.Size = New System.Drawing.Size(170, 22)
        Me.HasInspections.Text = "Inspections, number:"
        Me.HasInspections.TabIndex = 0
        Me.HasInspections.Name = "HasInspections"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(185, 21)
        Me.ComboBox1.Size = New System.Drawing.Size(60, 21)
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.TabIndex = 1
        Me.ComboBox1.Name = "ComboBox1"
        '
        'LabelTimes
        '
        Me.LabelTimes.Location = New System.Drawing.Point(10, 52)
        Me.LabelTimes.Size = New System.Drawing.Size(320, 20)
        Me.LabelTimes.Text = "Inspection times:"
        Me.LabelTimes.Name = "LabelTimes"
        '
        'InspectionPanel
        '
        Me.InspectionPanel.Location = New System.Drawing.Point(10, 72)
        Me.InspectionPanel.Size = New System.Drawing.Size(324, 252)
        Me.InspectionPanel.TabIndex = 2
        Me.InspectionPanel.Name = "InspectionPanel"
        Me.InspectionPanel.AutoScroll = True
        '
        'LabelPOI
        '
        Me.LabelPOI.Location = New System.Drawing.Point(10, 335)
        Me.LabelPOI.Size = New System.Drawing.Size(215, 20)
        Me.LabelPOI.Text = "Probability of inspection (POI):"
        Me.LabelPOI.Name = "LabelPOI"
        '
        'POI
        '
        Me.POI.Location = New System.Drawing.Point(230, 332)
        Me.POI.Size = New System.Drawing.Size(100, 20)
        Me.POI.TabIndex = 3
        Me.POI.Name = "POI"
        '
        'LabelPOD
        '
        Me.LabelPOD.Location = New System.Drawing.Point(10, 362)
        Me.LabelPOD.Size = New System.Drawing.Size(320, 20)
        Me.LabelPOD.Text = "Probability of detection (POD):"
        Me.LabelPOD.Name = "LabelPOD"
        '
        'PODLognormal
        '
        Me.PODLognormal.Location = New System.Drawing.Point(20, 382)
        Me.PODLognormal.Size = New System.Drawing.Size(100, 22)
        Me.PODLognormal.Text = "Lognormal"
        Me.PODLognormal.TabIndex = 4
        Me.PODLognormal.Name = "PODLognormal"
        '
        'PODTabulated
        '
        Me.PODTabulated.Location = New System.Drawing.Point(125, 382)
        Me.PODTabulated.Size = New System.Drawing.Size(210, 22)
        Me.PODTabulated.Text = "Tabulated (click the POD chart)"
        Me.PODTabulated.TabIndex = 5
        Me.PODTabulated.Name = "PODTabulated"
        '
        'LabelMu
        '
        Me.LabelMu.Location = New System.Drawing.Point(10, 415)
        Me.LabelMu.Size = New System.Drawing.Size(215, 20)
        Me.LabelMu.Text = "mu, mean of ln(crack size):"
        Me.LabelMu.Name = "LabelMu"
        '
        'MU
        '
        Me.MU.Location = New System.Drawing.Point(230, 412)
        Me.MU.Size = New System.Drawing.Size(100, 20)
        Me.MU.TabIndex = 6
        Me.MU.Name = "MU"
        '
        'LabelSigma
        '
        Me.LabelSigma.Location = New System.Drawing.Point(10, 445)
        Me.LabelSigma.Size = New System.Drawing.Size(215, 20)
        Me.LabelSigma.Text = "sigma, std. dev. of ln(crack size):"
        Me.LabelSigma.Name = "LabelSigma"
        '
        'SIGMA
        '
        Me.SIGMA.Location = New System.Drawing.Point(230, 442)
        Me.SIGMA.Size = New System.Drawing.Size(100, 20)
        Me.SIGMA.TabIndex = 7
        Me.SIGMA.Name = "SIGMA"
        '
        'OK_Button
        '
        Me.OK_Button.Location = New System.Drawing.Point(536, 494)
        Me.OK_Button.Size = New System.Drawing.Size(80, 28)
        Me.OK_Button.Text = "OK"
        Me.OK_Button.TabIndex = 3
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Location = New System.Drawing.Point(628, 494)
        Me.Cancel_Button.Size = New System.Drawing.Size(80, 28)
        Me.Cancel_Button.Text = "Cancel"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.TabIndex = 4
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'frm_Parameters
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(720, 534)
        Me.Controls.Add(Me.GroupBoxTime)
        Me.Controls.Add(Me.GroupBoxKc)
        Me.Controls.Add(Me.GroupBoxInsp)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Parameters"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Analysis parameters"
        Me.GroupBoxTime.ResumeLayout(False)
        Me.GroupBoxKc.ResumeLayout(False)
        Me.GroupBoxInsp.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBoxTime As System.Windows.Forms.GroupBox
    Friend WithEvents LabelStart As System.Windows.Forms.Label
    Friend WithEvents StartTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelFinal As System.Windows.Forms.Label
    Friend WithEvents FinalTime As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxKc As System.Windows.Forms.GroupBox
    Friend WithEvents KcConstant As System.Windows.Forms.RadioButton
    Friend WithEvents KcVariable As System.Windows.Forms.RadioButton
    Friend WithEvents LabelYield As System.Windows.Forms.Label
    Friend WithEvents YieldStrength As System.Windows.Forms.TextBox
    Friend WithEvents LabelKcMean As System.Windows.Forms.Label
    Friend WithEvents KcMean As System.Windows.Forms.TextBox
    Friend WithEvents LabelKcStd As System.Windows.Forms.Label
    Friend WithEvents KcStd As System.Windows.Forms.TextBox
    Friend WithEvents LabelKcStep As System.Windows.Forms.Label
    Friend WithEvents KcStep As System.Windows.Forms.TextBox
    Friend WithEvents LabelKcMax As System.Windows.Forms.Label
    Friend WithEvents KcMax As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxInsp As System.Windows.Forms.GroupBox
    Friend WithEvents HasInspections As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents LabelTimes As System.Windows.Forms.Label
    Friend WithEvents InspectionPanel As System.Windows.Forms.Panel
    Friend WithEvents LabelPOI As System.Windows.Forms.Label
    Friend WithEvents POI As System.Windows.Forms.TextBox
    Friend WithEvents LabelPOD As System.Windows.Forms.Label
    Friend WithEvents PODLognormal As System.Windows.Forms.RadioButton
    Friend WithEvents PODTabulated As System.Windows.Forms.RadioButton
    Friend WithEvents LabelMu As System.Windows.Forms.Label
    Friend WithEvents MU As System.Windows.Forms.TextBox
    Friend WithEvents LabelSigma As System.Windows.Forms.Label
    Friend WithEvents SIGMA As System.Windows.Forms.TextBox
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
End Class
