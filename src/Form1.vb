' Main window of a fracture-risk analysis program. On load it lays out six input charts and a
' larger risk-curve chart, then reads registry values to decide whether the copy is licensed; if
' not, it shows a log dialog and disposes itself. Clicking a chart records which data set it shows
' in Curr_Data and opens an editing dialog (left button) or a plotting-options dialog (right
' button), but only once ToolStripButton1 is enabled. ToolStripButton1 opens the parameter dialog
' and then re-evaluates the run button. The run button checks that the input tables reach far
' enough before calling Run_Analysis.
Option Compare Text

Imports System.Threading
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Link to DLL"
    ''' <summary>
    ''' Each argument is passed ByRef, so table arguments such as Cgc_time are given as a first
    ''' array element, and the Ndata_ counts beside them say how many entries follow. ProgressFile
    ''' is marshalled as a by-reference VB string.
    ''' </summary>
    Private Declare Sub FracRiskNew_DLL Lib "FracRiskNew_DLL.dll" (ByRef Analysis_Type As Integer, ByRef Ndata_cgc As Integer, ByRef Cgc_time As Double, ByRef Cgc_size As Double, ByRef Ndata_EIFS As Integer, _
                                                             ByRef EIF_size As Double, ByRef EIF_CDF As Double, ByRef Ndata_STR As Integer, ByRef STR_x As Double, ByRef STR_y As Double, _
                                                             ByRef Ndata_RST As Integer, ByRef RST_x As Double, ByRef RST_y As Double, ByRef Ndata_POD As Integer, ByRef POD_x As Double, ByRef POD_y As Double, _
                                                             ByRef Ndata_Beta As Integer, ByRef Beta_x As Double, ByRef Beta_y As Double, ByRef Ndata_INSP As Integer, ByRef INSP_T As Double, ByRef NT_STEP0 As Integer, _
                                                             ByRef NT_MAX0 As Integer, ByRef POD_TYPE0 As Integer, ByRef MU0 As Double, ByRef SIGMA0 As Double, ByRef POI0 As Double, ByRef KC_VARY0 As Integer, _
                                                             ByRef FY0 As Double, ByRef KC_AVG0 As Double, ByRef KC_STD0 As Double, ByRef DKC0 As Double, ByRef KCMAX0 As Double, ByRef GUMBEL_MAX_STR0 As Integer, ByRef GUMBEL_A0 As Double, ByRef GUMBEL_B0 As Double, _
                                                             ByRef NF0 As Integer, ByRef cNFT0 As Integer, ByRef cNFS0 As Integer, ByRef FTIME0 As Double, ByRef COV_C0 As Double, ByRef COV_P0 As Double, ByRef CL0 As Double, ByRef Npoints As Integer, _
                                                             ByRef Analysis_points As Double, ByRef SFPoF As Double, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef ProgressFile As String)
#End Region

    Dim demoThread As Thread = Nothing, ProgressFile As String, LimitGraph As Integer = 0

    Dim mouseIndex As Integer = -1

    Public Const ThisKey As String = "Recent Files"

    Private components As System.ComponentModel.IContainer
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents FracRiskToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MSDToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents Chart2 As DataVisualization.Charting.Chart
    Friend WithEvents Chart3 As DataVisualization.Charting.Chart
    Friend WithEvents Chart4 As DataVisualization.Charting.Chart
    Friend WithEvents Chart5 As DataVisualization.Charting.Chart
    Friend WithEvents Chart_RiskCurve As DataVisualization.Charting.Chart
    Friend WithEvents Chart6 As DataVisualization.Charting.Chart
    Friend WithEvents ToolStripButton7 As ToolStripButton
    Friend WithEvents ToolStripButton6 As ToolStripSeparator
    Friend WithEvents ToolStripButton2 As ToolStripButton
    Friend WithEvents ToolStripButton4 As ToolStripButton
    Friend WithEvents ToolStripButton1 As ToolStripButton
    Friend WithEvents ToolStripButton5 As ToolStripButton
    Friend WithEvents ToolStripButton8 As ToolStripButton
    Friend WithEvents ToolStrip1 As ToolStrip
    Friend WithEvents PROF As TabPage
    Friend WithEvents ToolStripButton9 As ToolStripButton
    Friend WithEvents ToolStripButton10 As ToolStripButton
    Friend WithEvents ToolStripButton11 As ToolStripButton
    Friend WithEvents ToolStripButton12 As ToolStripButton
    Friend WithEvents ToolStripButton3 As ToolStripButton
    Friend WithEvents ToolStripButton13 As ToolStripButton
    Friend WithEvents ListBox1 As ListBox

    ''' <summary>
    ''' InitializeComponent creates the controls here, before the Load handler below runs and sizes
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Form3 is shown modally with Button3 hidden, and the close is not cancelled, so the form
    ''' still closes after Form3 returns.
    ''' </summary>
    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Form3.Button3.Visible = False

        Form3.ShowDialog()
    End Sub
    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any runtime error jumps to L0, which shows a generic message and skips every step not
        ' yet reached, including the license check.
        On Error GoTo L0
        Me.Top = 0
        Me.Left = 0
        Me.Height = Screen.PrimaryScreen.WorkingArea.Height
        Me.Width = Screen.PrimaryScreen.WorkingArea.Width

        Dim w_Max As Single, h_Max As Single

        ' When the working area is taller than wide, h_Max takes the width, so the tab control
        ' becomes a square. For example, a 1080x1920 area gives 1080x1080.
        If Me.Height <= Me.Width Then
            w_Max = Screen.PrimaryScreen.WorkingArea.Width
            h_Max = Screen.PrimaryScreen.WorkingArea.Height
        Else
            w_Max = Screen.PrimaryScreen.WorkingArea.Width
            h_Max = Screen.PrimaryScreen.WorkingArea.Width
        End If

        ToolStrip1.Width = 110
        TabControl1.Width = w_Max
        TabControl1.Left = 0
        TabControl1.Height = h_Max

        Dim w_temp As Single, h_temp As Single
        ' w_temp is the width to the right of the 110-pixel toolbar, scaled to 95%. For a
        ' 1920-wide area that is (1920-110)*0.95 = 1719.5, so each small chart is about 430 wide.
        w_temp = (TabControl1.Width - ToolStrip1.Width) * 0.95
        h_temp = TabControl1.Height * 0.92

        ' The charts form a four-column, three-row grid. Charts 1-4 fill the top row, Charts 5 and
        ' 6 stack under Chart4 in the fourth column, and the risk curve spans the first three
        ' columns of the lower two rows.
        Chart1.Width = w_temp / 4
        Chart2.Width = w_temp / 4
        Chart3.Width = w_temp / 4
        Chart4.Width = w_temp / 4
        Chart5.Width = w_temp / 4
        Chart6.Width = w_temp / 4
        Chart_RiskCurve.Width = 3 * w_temp / 4

        Chart1.Height = h_temp / 3
        Chart2.Height = h_temp / 3
        Chart3.Height = h_temp / 3
        Chart4.Height = h_temp / 3
        Chart5.Height = h_temp / 3
        Chart6.Height = h_temp / 3

        Chart_RiskCurve.Height = 2 * h_temp / 3

        Chart1.Top = 0
        Chart2.Top = 0
        Chart3.Top = 0
        Chart4.Top = 0
        Chart5.Top = h_temp / 3
        Chart6.Top = 2 * h_temp / 3
        Chart_RiskCurve.Top = h_temp / 3

        Chart1.Left = ToolStrip1.Width * 1.05
        Chart2.Left = w_temp / 4 + ToolStrip1.Width * 1.05
        Chart3.Left = w_temp * 2 / 4 + ToolStrip1.Width * 1.05
        Chart4.Left = w_temp * 3 / 4 + ToolStrip1.Width * 1.05
        Chart5.Left = w_temp * 3 / 4 + ToolStrip1.Width * 1.05
        Chart6.Left = w_temp * 3 / 4 + ToolStrip1.Width * 1.05
        ' The risk curve starts at the bare toolbar width, without the 1.05 factor used for the
        ' small charts, so it sits slightly left of Chart1.
        Chart_RiskCurve.Left = 0 + ToolStrip1.Width

        ' All seven charts start hidden, and nothing in this method shows them again.
        Chart_RiskCurve.Visible = False
        Chart1.Visible = False
        Chart2.Visible = False
        Chart3.Visible = False
        Chart4.Visible = False
        Chart5.Visible = False
        Chart6.Visible = False

        ' Order matters here. ColumnHairu must run before the Hairu test below, because it resets
        ' and then sets Hairu from the registry; the about box is shown modally in between.
        Initialise()
        IntialiseFontSettings()

        ColumnHairu()

        AboutBox1.ShowDialog()

        If Hairu = True Then Exit Sub

        ' This branch is reached only when the registry check failed. InstallNum is built and
        ' passed to Maonilisenya, and if Hairu is still False the log dialog opens and the form is
        ' disposed.
        GetInstallNum()
        Maonilisenya(InstallNum)
        If Hairu = False Then
            Me.Text = " FracRisk - (Unlicensed)"
            frmGetLog.ShowDialog()

            Me.Dispose()
        Else
            MessageBox("License found")
        End If

        Exit Sub
L0:
        MsgBox("Error")
    End Sub
    ''' <summary>
    ''' Takes the last four decimal digits of two registry numbers, maps each digit d to (d+5) mod
    ''' 10, and joins the two groups. Only the second group is padded to four places. For example,
    ''' 1234 and 0567 give "6789" &amp; "5012"; a first value of 5678 maps to 0123 and prints as
    ''' "123", making a seven-character result. A missing value converts to 0 and maps to 5555.
    ''' </summary>
    Public Sub GetInstallNum()
        Dim Number11 As Integer = CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Winsoffrac", "Number", Nothing))
        ' Int floors each quotient, and the next four lines keep only its units digit, so digits
        ' above the thousands place are ignored. For example, 123456 gives d1..d4 = 3, 4, 5, 6.
        Dim d1 As Integer = Int(Number11 / 1000), d2 As Integer = Int(Number11 / 100), d3 As Integer = Int(Number11 / 10), d4 As Integer = Int(Number11 / 1)
        d1 = d1 - Int(d1 / 10) * 10
        d2 = d2 - Int(d2 / 10) * 10
        d3 = d3 - Int(d3 / 10) * 10
        d4 = d4 - Int(d4 / 10) * 10

        Dim Number12 As Integer = CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\MyLocafrac", "Number", Nothing))
        Dim d5 As Integer = Int(Number12 / 1000), d6 As Integer = Int(Number12 / 100), d7 As Integer = Int(Number12 / 10), d8 As Integer = Int(Number12 / 1)
        d5 = d5 - Int(d5 / 10) * 10
        d6 = d6 - Int(d6 / 10) * 10
        d7 = d7 - Int(d7 / 10) * 10
        d8 = d8 - Int(d8 / 10) * 10
        If d1 <= 4 Then d1 = d1 + 5 Else d1 = d1 - 5
        If d2 <= 4 Then d2 = d2 + 5 Else d2 = d2 - 5
        If d3 <= 4 Then d3 = d3 + 5 Else d3 = d3 - 5
        If d4 <= 4 Then d4 = d4 + 5 Else d4 = d4 - 5
        If d5 <= 4 Then d5 = d5 + 5 Else d5 = d5 - 5
        If d6 <= 4 Then d6 = d6 + 5 Else d6 = d6 - 5
        If d7 <= 4 Then d7 = d7 + 5 Else d7 = d7 - 5
        If d8 <= 4 Then d8 = d8 + 5 Else d8 = d8 - 5
        InstallNum = ((d1 * 1000 + d2 * 100 + d3 * 10 + d4).ToString & (d5 * 1000 + d6 * 100 + d7 * 10 + d8).ToString("0000"))
    End Sub
    ''' <summary>
    ''' Runs the registry license check and sets Hairu, the Ritsab/Sabrit pair and the four licence
    ''' fields tested at the end.
    ''' </summary>
    Public Sub ColumnHairu()

        Dim ValueFound As Object

        ValueFound = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Fcstarfrac", "Number", Nothing)
        ' With Or, both comparisons are evaluated. A missing value or the value 16 triggers
        ' ColumnHairu_Bag_o once, after which the value 65 is stored so later starts skip this
        ' block.
        If ValueFound = 16 Or ValueFound = Nothing Then
            ColumnHairu_Bag_o()
            My.Computer.Registry.CurrentUser.CreateSubKey("Software\Microsoft\Fcstarfrac")
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Fcstarfrac", "Number", 65)
        End If
        ' Hairu is cleared first, so a True left from an earlier call cannot survive a failed
        ' check.
        Hairu = False
        Dim Number1 As Integer = CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Winsoffrac", "Number", Nothing))
        ' This uses the same digit extraction as GetInstallNum but without the +5 mapping; the raw
        ' digits go to Nodehair_u.
        Dim a_1 As Integer = Int(Number1 / 1000), a_2 As Integer = Int(Number1 / 100), a_3 As Integer = Int(Number1 / 10), a_4 As Integer = Int(Number1 / 1)
        a_1 = a_1 - Int(a_1 / 10) * 10
        a_2 = a_2 - Int(a_2 / 10) * 10
        a_3 = a_3 - Int(a_3 / 10) * 10
        a_4 = a_4 - Int(a_4 / 10) * 10
        Dim Number As Integer = CInt(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\MyLocafrac", "Number", Nothing))
        Dim n1 As Integer = Int(Number / 1000), n2 As Integer = Int(Number / 100), n3 As Integer = Int(Number / 10), n4 As Integer = Int(Number / 1)
        n1 = n1 - Int(n1 / 10) * 10
        n2 = n2 - Int(n2 / 10) * 10
        n3 = n3 - Int(n3 / 10) * 10
        n4 = n4 - Int(n4 / 10) * 10

        Dim Hairubiruna As Boolean = Nodehair_u(a_1, a_2, a_3, a_4, n1, n2, n3, n4)

        Hairu = Hairubiruna

        Dim LicenceValue As Integer

        ' Each of the four blocks runs only when Nodehair_u has set Ritsab to 18 and Sabrit to 24.
        ' LicenceValue starts at 0 and is reused by reference, so a call that does not assign it
        ' leaves the previous call's value in place.
        If Hairu = True And Ritsab = 18 And Sabrit = 24 Then
            XLoad1(LicenceValue)
            xLoad = LicenceValue
        End If

        If Hairu = True And Ritsab = 18 And Sabrit = 24 Then
            Getahol1(LicenceValue)
            Getahol = LicenceValue
        End If

        If Hairu = True And Ritsab = 18 And Sabrit = 24 Then
            Tmppasu1(LicenceValue)
            Tmppasu = LicenceValue
        End If

        If Hairu = True And Ritsab = 18 And Sabrit = 24 Then
            Elemshi1(LicenceValue)
            Elemshi = LicenceValue
        End If

        ' The title changes only when all four fields hold the exact values tested here; otherwise
        ' it keeps its current text.
        If Hairu = True And xLoad = 24 And Getahol = 27 And Tmppasu = 28 And Elemshi = 15 Then

            Me.Text = "FracRisk - (Licensed copy)"
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds the eight digits into one number and passes it through GetCorrectPass, then
    ''' compares the result with one registry number. It also compares the last four digits, read as
    ''' a number, with a second registry number, and requires the Word value to be "DWORD". Under
    ''' Option Compare Text that string test ignores case. For example, digits 1,2,3,4,0,5,6,7 give
    ''' 12340567 and Combo2 = 567.
    ''' </summary>
    Public Function Nodehair_u(ByVal d1 As Integer, ByVal d2 As Integer, ByVal d3 As Integer, ByVal d4 As Integer, ByVal d5 As Integer, ByVal d6 As Integer, ByVal d7 As Integer, ByVal d8 As Integer) As Boolean

        ' On a runtime error the message is shown and the function returns its default, False.
        On Error GoTo L0

        Dim Number12 As Integer = Convert.ToInt32(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Hafrauna", "Number", Nothing))
        Dim Number13 As Integer = Convert.ToInt32(My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Berofhaurun", "Number", Nothing))
        Dim Word As String = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Windfrfrac", "Word", Nothing)
        Dim Combo2 As Integer = d5 * 10 ^ 3 + d6 * 10 ^ 2 + d7 * 10 + d8

        ' The powers of ten are Double arithmetic converted back to Integer; the largest value,
        ' 99999999, fits in an Integer.
        Dim NewValue As Integer = GetCorrectPass(d1 * 10 ^ 7 + d2 * 10 ^ 6 + d3 * 10 ^ 5 + d4 * 10 ^ 4 + d5 * 10 ^ 3 + d6 * 10 ^ 2 + d7 * 10 + d8)
        ' Ritsab and Sabrit are set only on success and never cleared here, so values from an
        ' earlier successful call persist.
        If NewValue = Number12 And Combo2 = Number13 And Word = "DWORD" Then
            Ritsab = 18
            Sabrit = 24
        End If
        If NewValue = Number12 And Combo2 = Number13 And Word = "DWORD" Then Nodehair_u = True Else Nodehair_u = False

        Exit Function

L0:
        MsgBox("Error in Sub Nodehair_u")

    End Function
    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
    Private Sub Chart1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart1.Click


    End Sub

    Private Sub Chart1_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles Chart1.Invalidated

    End Sub

    ''' <summary>
    ''' ToolStripButton1.Enabled acts as the project-started guard for every chart. IsError is set
    ''' before each MessageBox call, True for these errors and False for the suggestions in the run
    ''' handler.
    ''' </summary>
    Private Sub Chart1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseDown

        If ToolStripButton1.Enabled = True Then
        Else
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters")
            Exit Sub
        End If
        ' Curr_Data records which chart was clicked before a dialog opens. Judging by the dialog
        ' titles, 1 is crack growth, 2 EIFS, 3 maximum stress, 4 residual strength, 5 POD and 6
        ' beta factors.
        Curr_Data = 1

        ' The two buttons are tested separately, so a middle click sets Curr_Data but opens
        ' nothing.
        If e.Button = MouseButtons.Left Then
            Form2.ShowDialog()
        End If
        If e.Button = MouseButtons.Right Then 'to show options to users
            frm_GraphOptions.Text = "Crack growth curve plotting options"
            frm_GraphOptions.ShowDialog()
        End If
    End Sub

    Private Sub PROF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PROF.Click

    End Sub

    Private Sub Chart2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart2.Click

    End Sub
    Private Sub Chart2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart2.MouseDown
        If ToolStripButton1.Enabled = True Then
        Else
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters.")
            Exit Sub
        End If
        Curr_Data = 2

        If e.Button = MouseButtons.Left Then 'to allow editing data sets
            Form2.ShowDialog()
        End If
        If e.Button = MouseButtons.Right Then 'to show options to users
            frm_GraphOptions.Text = "EIFS distribution plotting options"
            frm_GraphOptions.ShowDialog()
        End If
    End Sub
    Private Sub Chart3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart3.Click

    End Sub
    Private Sub Chart3_DockChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart3.DockChanged

    End Sub

    Private Sub Chart3_HandleCreated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart3.HandleCreated

    End Sub

    Private Sub Chart3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart3.MouseDown
        If ToolStripButton1.Enabled = True Then
        Else
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters")
            Exit Sub
        End If
        Curr_Data = 3

        If e.Button = MouseButtons.Left Then 'to allow editing data sets
            ' Unlike the other charts, a left click on the stress chart opens PeakStressInputData
            ' rather than Form2.
            PeakStressInputData.ShowDialog()
        End If
        If e.Button = MouseButtons.Right Then 'to show options to users
            frm_GraphOptions.Text = "Maximum stress plotting options"
            frm_GraphOptions.ShowDialog()
        End If

    End Sub
    Private Sub Chart4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart4.Click

    End Sub
    Private Sub Chart4_FormatNumber(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.FormatNumberEventArgs) Handles Chart4.FormatNumber

    End Sub

    Private Sub Chart4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart4.MouseDown
        If ToolStripButton1.Enabled = True Then
        Else
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters.")
            Exit Sub
        End If
        Curr_Data = 4
        If e.Button = MouseButtons.Left Then
            Form2.ShowDialog()
        End If
        If e.Button = MouseButtons.Right Then 'to show options to users
            frm_GraphOptions.Text = "Residual strength curve plotting options"
            frm_GraphOptions.ShowDialog()
        End If

    End Sub
    Private Sub Chart5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart5.Click

    End Sub

    Private Sub Chart5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart5.MouseDown
        ' POD_TYPE0 is checked before the project guard. With value 0, the parameters dialog opens
        ' even when no project is started, and Curr_Data is left unchanged.
        If POD_TYPE0 = 0 Then
            IsError = True
            MessageBox("Change the POD data to 'Tabulated' before changing the values.")
            frm_Parameters.ShowDialog()
            Exit Sub
        End If
        If ToolStripButton1.Enabled = True Then
        Else
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters.")
            Exit Sub
        End If
        Curr_Data = 5

        If e.Button = MouseButtons.Left Then
            Form2.ShowDialog()
        End If
        If e.Button = MouseButtons.Right Then 'to show options to users
            frm_GraphOptions.Text = "POD curve plotting options"
            frm_GraphOptions.ShowDialog()
        End If


    End Sub
    Private Sub Chart6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Chart6.Click

    End Sub
    Private Sub Chart6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Chart6.MouseDown
        If ToolStripButton1.Enabled = True Then
        Else
            IsError = True
            MessageBox("Start a project by completing the parameters, click 'New Project' or 'Open Project' button then complete the parameters.")
            Exit Sub
        End If
        Curr_Data = 6

        If e.Button = MouseButtons.Left Then 'to allow editing data sets
            Form2.ShowDialog()
        End If
        If e.Button = MouseButtons.Right Then 'to show options to users
            frm_GraphOptions.Text = "Beta factors plotting options"
            frm_GraphOptions.ShowDialog()
        End If
    End Sub


    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The run button is disabled while the parameters dialog is open, then set from the data.
        ToolStripButton2.Enabled = False
        frm_Parameters.ShowDialog()
        ' After the parameters dialog closes, RunAnalysis_Enable decides whether ToolStripButton2
        ' becomes usable again.
        RunAnalysis_Enable()
    End Sub
    ''' <summary>
    ''' Checks that the inputs extend far enough, then runs the analysis. SF = 0.999 is the
    ''' exceedance level at which the maximum-stress table is interpolated.
    ''' </summary>
    Private Sub ToolStripButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Dim SF As Double = 0.999
        Dim Stress_Limit As Double
        If KC_VARY0 = 0 Then 'constant fracture toughness
            ' This indexing needs at least one residual-strength point; a count of zero would
            ' index -1.
            Stress_Limit = RST_y(Ndata_RST - 1)
        Else 'variable fracture toughness distribution
            ' Stress_Limit is K/(beta*sqrt(pi*a)) at the last beta-table point. For example,
            ' KC_AVG0 = 60, beta = 1.12 and a = 0.01 give 60/(1.12*0.17725) ≈ 302.2.
            Stress_Limit = KC_AVG0 / Beta_y(Ndata_Beta - 1) / Math.Sqrt(3.141592654 * Beta_x(Ndata_Beta - 1))
        End If
        Dim StressGivenExceedance As Double
        ' The interpolated stress comes back through the last, by-reference argument.
        InterpolateToGetStressGivenExceedance(Ndata_STR, STR_x, STR_y, SF, StressGivenExceedance)
        '' check whether there needs to extrapolate the EIFS distribution
        If EIF_CDF(Ndata_EIFS - 1) < 0.999999999 Then
            IsError = True
            MessageBox("Error message: Extrapolate EIFS distribution right tail to CDF=0.999999999.")
            Exit Sub
        End If
        '' check whether there needs to extrapolate the residual strength curve
        If Stress_Limit > StressGivenExceedance Then
            IsError = False
            MessageBox("Suggestion: Extrapolate the residual strength curve up to stress = " + StressGivenExceedance.ToString("0.0") + " " + Unit_Stress + ". Otherwise, the PRA curve will be conservative.")
            Clear_Risk_Curve()
        End If
        '' Check whether there needs to extrapolate the crack growth curve
        If Cgc_size(Ndata_cgc - 1) < RST_x(Ndata_RST - 1) Then
            IsError = False
            MessageBox("Suggestion: Extrapolate crack growth curve until size >= " + RST_x(Ndata_RST - 1).ToString("0.00") + " " + Unit_CrackSize + ". Otherwise, the PRA curve could be conservative.")
            Clear_Risk_Curve()
        End If
        Run_Analysis()
    End Sub

End Class
