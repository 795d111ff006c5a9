Partial Class Form1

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

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("CGcurve")
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("Crack growth curve")
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("EIFS")
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("EIFS data")
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("CGcurve")
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("Crack growth curve")
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("CGcurve")
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("RS Data")
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("CGcurve")
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("POD Data")
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("CGcurve")
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("Beta data")
        Dim ChartArea_RiskCurve As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea("CGcurve")
        Dim Series_RiskCurve As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series("SFPoF data")
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.PROF = New System.Windows.Forms.TabPage()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart5 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart6 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart_RiskCurve = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.FracRiskToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MSDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.PROF.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AutoSize = False
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Left
        Me.ToolStrip1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton8, Me.ToolStripButton5, Me.ToolStripButton13, Me.ToolStripButton4, Me.ToolStripButton1, Me.ToolStripButton3, Me.ToolStripButton2, Me.ToolStripButton11, Me.ToolStripButton12, Me.ToolStripButton6, Me.ToolStripButton10, Me.ToolStripButton9, Me.ToolStripButton7})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(110, 700)
        Me.ToolStrip1.TabIndex = 1
        '
        'ToolStripButton8
        '
        Me.ToolStripButton8.Name = "ToolStripButton8"
        Me.ToolStripButton8.AutoSize = False
        Me.ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton8.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton8.Text = "New"
        Me.ToolStripButton8.ToolTipText = "Start a new project"
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.AutoSize = False
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton5.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton5.Text = "Open"
        Me.ToolStripButton5.ToolTipText = "Open a project"
        '
        'ToolStripButton13
        '
        Me.ToolStripButton13.Name = "ToolStripButton13"
        Me.ToolStripButton13.AutoSize = False
        Me.ToolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton13.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton13.Text = "Recent"
        Me.ToolStripButton13.ToolTipText = "Recent projects"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.AutoSize = False
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton4.Text = "Save"
        Me.ToolStripButton4.ToolTipText = "Save the project"
        Me.ToolStripButton4.Enabled = False
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.AutoSize = False
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton1.Text = "Parameters"
        Me.ToolStripButton1.ToolTipText = "Analysis parameters"
        Me.ToolStripButton1.Enabled = False
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.AutoSize = False
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton3.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton3.Text = "Inspections"
        Me.ToolStripButton3.ToolTipText = "Crack size inspection data"
        Me.ToolStripButton3.Visible = False
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.AutoSize = False
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton2.Text = "Run"
        Me.ToolStripButton2.ToolTipText = "Run the analysis"
        Me.ToolStripButton2.Enabled = False
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.AutoSize = False
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton11.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton11.Text = "Notes"
        Me.ToolStripButton11.ToolTipText = "Project notes"
        Me.ToolStripButton11.Enabled = False
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.AutoSize = False
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton12.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton12.Text = "Excel"
        Me.ToolStripButton12.ToolTipText = "Export the project summary to Excel"
        Me.ToolStripButton12.Enabled = False
        '
        'ToolStripButton6
        '
        Me.ToolStripButton6.Name = "ToolStripButton6"
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.AutoSize = False
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton10.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton10.Text = "Manual"
        Me.ToolStripButton10.ToolTipText = "Open the user manual"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.AutoSize = False
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton9.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton9.Text = "About"
        Me.ToolStripButton9.ToolTipText = "About FracRisk"
        '
        'ToolStripButton7
        '
        Me.ToolStripButton7.Name = "ToolStripButton7"
        Me.ToolStripButton7.AutoSize = False
        Me.ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton7.Size = New System.Drawing.Size(106, 40)
        Me.ToolStripButton7.Text = "Exit"
        Me.ToolStripButton7.ToolTipText = "Exit FracRisk"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.PROF)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1000, 700)
        Me.TabControl1.TabIndex = 0
        '
        'PROF
        '
        Me.PROF.BackColor = System.Drawing.Color.White
        Me.PROF.ContextMenuStrip = Me.ContextMenuStrip1
        Me.PROF.Controls.Add(Me.ListBox1)
        Me.PROF.Controls.Add(Me.Chart1)
        Me.PROF.Controls.Add(Me.Chart2)
        Me.PROF.Controls.Add(Me.Chart3)
        Me.PROF.Controls.Add(Me.Chart4)
        Me.PROF.Controls.Add(Me.Chart5)
        Me.PROF.Controls.Add(Me.Chart6)
        Me.PROF.Controls.Add(Me.Chart_RiskCurve)
        Me.PROF.Name = "PROF"
        Me.PROF.Text = "Single location"
        '
        'ListBox1
        '
        Me.ListBox1.Font = New System.Drawing.Font("Calibri", 11.0!)
        Me.ListBox1.Location = New System.Drawing.Point(110, 80)
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(500, 180)
        Me.ListBox1.Visible = False
        '
        'Chart1
        '
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(300, 200)
        Me.Chart1.Visible = False
        Me.Chart1.TabIndex = 1
        '
        'Chart2
        '
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart2.Series.Add(Series2)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Size = New System.Drawing.Size(300, 200)
        Me.Chart2.Visible = False
        Me.Chart2.TabIndex = 2
        '
        'Chart3
        '
        Me.Chart3.ChartAreas.Add(ChartArea3)
        ChartArea3.AxisY.IsLogarithmic = True
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart3.Series.Add(Series3)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Size = New System.Drawing.Size(300, 200)
        Me.Chart3.Visible = False
        Me.Chart3.TabIndex = 3
        '
        'Chart4
        '
        Me.Chart4.ChartAreas.Add(ChartArea4)
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart4.Series.Add(Series4)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Size = New System.Drawing.Size(300, 200)
        Me.Chart4.Visible = False
        Me.Chart4.TabIndex = 4
        '
        'Chart5
        '
        Me.Chart5.ChartAreas.Add(ChartArea5)
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart5.Series.Add(Series5)
        Me.Chart5.Name = "Chart5"
        Me.Chart5.Size = New System.Drawing.Size(300, 200)
        Me.Chart5.Visible = False
        Me.Chart5.TabIndex = 5
        '
        'Chart6
        '
        Me.Chart6.ChartAreas.Add(ChartArea6)
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart6.Series.Add(Series6)
        Me.Chart6.Name = "Chart6"
        Me.Chart6.Size = New System.Drawing.Size(300, 200)
        Me.Chart6.Visible = False
        Me.Chart6.TabIndex = 6
        '
        'Chart_RiskCurve
        '
        Me.Chart_RiskCurve.ChartAreas.Add(ChartArea_RiskCurve)
        ChartArea_RiskCurve.AxisY.IsLogarithmic = True
        Series_RiskCurve.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart_RiskCurve.Series.Add(Series_RiskCurve)
        Me.Chart_RiskCurve.Name = "Chart_RiskCurve"
        Me.Chart_RiskCurve.Size = New System.Drawing.Size(300, 200)
        Me.Chart_RiskCurve.Visible = False
        Me.Chart_RiskCurve.TabIndex = 7
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FracRiskToolStripMenuItem, Me.MSDToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        '
        'FracRiskToolStripMenuItem
        '
        Me.FracRiskToolStripMenuItem.Name = "FracRiskToolStripMenuItem"
        Me.FracRiskToolStripMenuItem.Text = "FracRisk"
        '
        'MSDToolStripMenuItem
        '
        Me.MSDToolStripMenuItem.Name = "MSDToolStripMenuItem"
        Me.MSDToolStripMenuItem.Text = "MSD"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "FracRisk"
        Me.ToolStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.PROF.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
