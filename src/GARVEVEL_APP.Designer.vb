<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GARVEVEL_APP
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
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(GARVEVEL_APP))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Button_ALTIMETER_M = New System.Windows.Forms.Button()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.RectangleShape9 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape8 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape7 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape5 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape4 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape3 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape2 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RectangleShape1 = New Microsoft.VisualBasic.PowerPacks.RectangleShape()
        Me.RadioButton_REAL_TIME = New System.Windows.Forms.RadioButton()
        Me.RadioButton_DOWNLOAD_MEMORY = New System.Windows.Forms.RadioButton()
        Me.RadioButton_FORMAT_MEMORY = New System.Windows.Forms.RadioButton()
        Me.RadioButton_OPEN = New System.Windows.Forms.RadioButton()
        Me.RadioButton_SAVE = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_INPUT = New System.Windows.Forms.TextBox()
        Me.Button_CLEAR = New System.Windows.Forms.Button()
        Me.TextBox_LIVE_PRE = New System.Windows.Forms.TextBox()
        Me.TextBox_LIVE_ALT = New System.Windows.Forms.TextBox()
        Me.Button_RUN = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label_PRE_MIN = New System.Windows.Forms.Label()
        Me.Label_PRE_CUR = New System.Windows.Forms.Label()
        Me.Label_PRE_MAX = New System.Windows.Forms.Label()
        Me.CheckBox_PRE_LIVE = New System.Windows.Forms.CheckBox()
        Me.CheckBox_ALT_LIVE = New System.Windows.Forms.CheckBox()
        Me.TextBox_LIVE_INTERVAL = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label_ALT_MAX = New System.Windows.Forms.Label()
        Me.Label_ALT_CUR = New System.Windows.Forms.Label()
        Me.Label_ALT_MIN = New System.Windows.Forms.Label()
        Me.Button_Image = New System.Windows.Forms.Button()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label_Vmde = New System.Windows.Forms.Label()
        Me.Label_Vdes = New System.Windows.Forms.Label()
        Me.Label_Vmas = New System.Windows.Forms.Label()
        Me.Label_Vasc = New System.Windows.Forms.Label()
        Me.Label_Tdes = New System.Windows.Forms.Label()
        Me.Label_Tasc = New System.Windows.Forms.Label()
        Me.Label_ALvma = New System.Windows.Forms.Label()
        Me.Label_ALmax = New System.Windows.Forms.Label()
        Me.Label_Xep = New System.Windows.Forms.Label()
        Me.Label_Xsp = New System.Windows.Forms.Label()
        Me.Button_PLOT = New System.Windows.Forms.Button()
        Me.TextBox_Ymax = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.TextBox_Ymin = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TextBox_Xmax = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TextBox_Xmin = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Chart_VEL = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Chart_PRE = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Chart_ALT = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.TabPage4.SuspendLayout()
        CType(Me.Chart_VEL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Chart_PRE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.Chart_ALT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Interval = 1000
        '
        'Button_ALTIMETER_M
        '
        Me.Button_ALTIMETER_M.BackColor = System.Drawing.Color.Brown
        Me.Button_ALTIMETER_M.Enabled = False
        Me.Button_ALTIMETER_M.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ALTIMETER_M.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_ALTIMETER_M.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Button_ALTIMETER_M.Location = New System.Drawing.Point(249, 5)
        Me.Button_ALTIMETER_M.Name = "Button_ALTIMETER_M"
        Me.Button_ALTIMETER_M.Size = New System.Drawing.Size(88, 50)
        Me.Button_ALTIMETER_M.TabIndex = 18
        Me.Button_ALTIMETER_M.Text = "ALTIMETER M USB NOT CONNECTED"
        Me.Button_ALTIMETER_M.UseVisualStyleBackColor = False
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.RectangleShape9, Me.RectangleShape8, Me.RectangleShape7, Me.RectangleShape5, Me.RectangleShape4, Me.RectangleShape3, Me.RectangleShape2, Me.RectangleShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(1099, 725)
        Me.ShapeContainer1.TabIndex = 19
        Me.ShapeContainer1.TabStop = False
        '
        'RectangleShape9
        '
        Me.RectangleShape9.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape9.Location = New System.Drawing.Point(361, -4)
        Me.RectangleShape9.Name = "RectangleShape9"
        Me.RectangleShape9.Size = New System.Drawing.Size(131, 119)
        '
        'RectangleShape8
        '
        Me.RectangleShape8.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape8.Location = New System.Drawing.Point(492, -4)
        Me.RectangleShape8.Name = "RectangleShape8"
        Me.RectangleShape8.Size = New System.Drawing.Size(152, 119)
        '
        'RectangleShape7
        '
        Me.RectangleShape7.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape7.Location = New System.Drawing.Point(645, -2)
        Me.RectangleShape7.Name = "RectangleShape7"
        Me.RectangleShape7.Size = New System.Drawing.Size(452, 117)
        '
        'RectangleShape5
        '
        Me.RectangleShape5.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape5.Location = New System.Drawing.Point(-1, 468)
        Me.RectangleShape5.Name = "RectangleShape5"
        Me.RectangleShape5.Size = New System.Drawing.Size(228, 257)
        '
        'RectangleShape4
        '
        Me.RectangleShape4.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape4.Location = New System.Drawing.Point(-1, -5)
        Me.RectangleShape4.Name = "RectangleShape4"
        Me.RectangleShape4.Size = New System.Drawing.Size(228, 731)
        '
        'RectangleShape3
        '
        Me.RectangleShape3.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape3.Location = New System.Drawing.Point(1097, -1)
        Me.RectangleShape3.Name = "RectangleShape3"
        Me.RectangleShape3.Size = New System.Drawing.Size(257, 729)
        '
        'RectangleShape2
        '
        Me.RectangleShape2.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape2.Location = New System.Drawing.Point(227, 115)
        Me.RectangleShape2.Name = "RectangleShape2"
        Me.RectangleShape2.Size = New System.Drawing.Size(870, 610)
        '
        'RectangleShape1
        '
        Me.RectangleShape1.BorderColor = System.Drawing.SystemColors.ActiveCaption
        Me.RectangleShape1.Location = New System.Drawing.Point(-1, 115)
        Me.RectangleShape1.Name = "RectangleShape1"
        Me.RectangleShape1.Size = New System.Drawing.Size(228, 611)
        '
        'RadioButton_REAL_TIME
        '
        Me.RadioButton_REAL_TIME.AutoSize = True
        Me.RadioButton_REAL_TIME.Checked = True
        Me.RadioButton_REAL_TIME.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_REAL_TIME.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_REAL_TIME.Location = New System.Drawing.Point(6, 89)
        Me.RadioButton_REAL_TIME.Name = "RadioButton_REAL_TIME"
        Me.RadioButton_REAL_TIME.Size = New System.Drawing.Size(91, 17)
        Me.RadioButton_REAL_TIME.TabIndex = 21
        Me.RadioButton_REAL_TIME.TabStop = True
        Me.RadioButton_REAL_TIME.Text = "REAL TIME"
        Me.RadioButton_REAL_TIME.UseVisualStyleBackColor = True
        '
        'RadioButton_DOWNLOAD_MEMORY
        '
        Me.RadioButton_DOWNLOAD_MEMORY.AutoSize = True
        Me.RadioButton_DOWNLOAD_MEMORY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_DOWNLOAD_MEMORY.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_DOWNLOAD_MEMORY.Location = New System.Drawing.Point(6, 67)
        Me.RadioButton_DOWNLOAD_MEMORY.Name = "RadioButton_DOWNLOAD_MEMORY"
        Me.RadioButton_DOWNLOAD_MEMORY.Size = New System.Drawing.Size(73, 17)
        Me.RadioButton_DOWNLOAD_MEMORY.TabIndex = 22
        Me.RadioButton_DOWNLOAD_MEMORY.Text = "DL MEM"
        Me.RadioButton_DOWNLOAD_MEMORY.UseVisualStyleBackColor = True
        '
        'RadioButton_FORMAT_MEMORY
        '
        Me.RadioButton_FORMAT_MEMORY.AutoSize = True
        Me.RadioButton_FORMAT_MEMORY.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_FORMAT_MEMORY.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_FORMAT_MEMORY.Location = New System.Drawing.Point(111, 67)
        Me.RadioButton_FORMAT_MEMORY.Name = "RadioButton_FORMAT_MEMORY"
        Me.RadioButton_FORMAT_MEMORY.Size = New System.Drawing.Size(108, 17)
        Me.RadioButton_FORMAT_MEMORY.TabIndex = 23
        Me.RadioButton_FORMAT_MEMORY.Text = "FORMAT MEM"
        Me.RadioButton_FORMAT_MEMORY.UseVisualStyleBackColor = True
        '
        'RadioButton_OPEN
        '
        Me.RadioButton_OPEN.AutoSize = True
        Me.RadioButton_OPEN.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_OPEN.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_OPEN.Location = New System.Drawing.Point(6, 45)
        Me.RadioButton_OPEN.Name = "RadioButton_OPEN"
        Me.RadioButton_OPEN.Size = New System.Drawing.Size(89, 17)
        Me.RadioButton_OPEN.TabIndex = 24
        Me.RadioButton_OPEN.Text = "OPEN FILE"
        Me.RadioButton_OPEN.UseVisualStyleBackColor = True
        '
        'RadioButton_SAVE
        '
        Me.RadioButton_SAVE.AutoSize = True
        Me.RadioButton_SAVE.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.RadioButton_SAVE.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.RadioButton_SAVE.Location = New System.Drawing.Point(111, 45)
        Me.RadioButton_SAVE.Name = "RadioButton_SAVE"
        Me.RadioButton_SAVE.Size = New System.Drawing.Size(87, 17)
        Me.RadioButton_SAVE.TabIndex = 25
        Me.RadioButton_SAVE.Text = "SAVE FILE"
        Me.RadioButton_SAVE.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label1.Location = New System.Drawing.Point(49, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 20)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "MAIN MENUE"
        '
        'TextBox_INPUT
        '
        Me.TextBox_INPUT.BackColor = System.Drawing.Color.Navy
        Me.TextBox_INPUT.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TextBox_INPUT.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.TextBox_INPUT.Location = New System.Drawing.Point(-1, 116)
        Me.TextBox_INPUT.Multiline = True
        Me.TextBox_INPUT.Name = "TextBox_INPUT"
        Me.TextBox_INPUT.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_INPUT.Size = New System.Drawing.Size(229, 320)
        Me.TextBox_INPUT.TabIndex = 71
        Me.TextBox_INPUT.WordWrap = False
        '
        'Button_CLEAR
        '
        Me.Button_CLEAR.Location = New System.Drawing.Point(69, 439)
        Me.Button_CLEAR.Name = "Button_CLEAR"
        Me.Button_CLEAR.Size = New System.Drawing.Size(88, 23)
        Me.Button_CLEAR.TabIndex = 72
        Me.Button_CLEAR.Text = "CLEAR"
        Me.Button_CLEAR.UseVisualStyleBackColor = True
        '
        'TextBox_LIVE_PRE
        '
        Me.TextBox_LIVE_PRE.BackColor = System.Drawing.Color.Navy
        Me.TextBox_LIVE_PRE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LIVE_PRE.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_LIVE_PRE.ForeColor = System.Drawing.Color.Red
        Me.TextBox_LIVE_PRE.Location = New System.Drawing.Point(-1, 551)
        Me.TextBox_LIVE_PRE.Name = "TextBox_LIVE_PRE"
        Me.TextBox_LIVE_PRE.ReadOnly = True
        Me.TextBox_LIVE_PRE.Size = New System.Drawing.Size(227, 33)
        Me.TextBox_LIVE_PRE.TabIndex = 77
        Me.TextBox_LIVE_PRE.Text = "000.00"
        Me.TextBox_LIVE_PRE.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox_LIVE_ALT
        '
        Me.TextBox_LIVE_ALT.BackColor = System.Drawing.Color.Navy
        Me.TextBox_LIVE_ALT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_LIVE_ALT.Font = New System.Drawing.Font("Microsoft Sans Serif", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_LIVE_ALT.ForeColor = System.Drawing.Color.Red
        Me.TextBox_LIVE_ALT.Location = New System.Drawing.Point(-1, 629)
        Me.TextBox_LIVE_ALT.Name = "TextBox_LIVE_ALT"
        Me.TextBox_LIVE_ALT.ReadOnly = True
        Me.TextBox_LIVE_ALT.Size = New System.Drawing.Size(227, 33)
        Me.TextBox_LIVE_ALT.TabIndex = 79
        Me.TextBox_LIVE_ALT.Text = "000.00"
        Me.TextBox_LIVE_ALT.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button_RUN
        '
        Me.Button_RUN.Location = New System.Drawing.Point(134, 698)
        Me.Button_RUN.Name = "Button_RUN"
        Me.Button_RUN.Size = New System.Drawing.Size(88, 23)
        Me.Button_RUN.TabIndex = 84
        Me.Button_RUN.Text = "RUN"
        Me.Button_RUN.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label15.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label15.Location = New System.Drawing.Point(369, 5)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(118, 16)
        Me.Label15.TabIndex = 86
        Me.Label15.Text = "RT ALTITUDE (m)"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label16.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label16.Location = New System.Drawing.Point(501, 5)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(141, 16)
        Me.Label16.TabIndex = 87
        Me.Label16.Text = "RT PRESSURE (KPa)"
        '
        'Label_PRE_MIN
        '
        Me.Label_PRE_MIN.AutoSize = True
        Me.Label_PRE_MIN.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_PRE_MIN.Location = New System.Drawing.Point(501, 30)
        Me.Label_PRE_MIN.Name = "Label_PRE_MIN"
        Me.Label_PRE_MIN.Size = New System.Drawing.Size(30, 13)
        Me.Label_PRE_MIN.TabIndex = 90
        Me.Label_PRE_MIN.Text = "Min="
        '
        'Label_PRE_CUR
        '
        Me.Label_PRE_CUR.AutoSize = True
        Me.Label_PRE_CUR.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_PRE_CUR.Location = New System.Drawing.Point(501, 57)
        Me.Label_PRE_CUR.Name = "Label_PRE_CUR"
        Me.Label_PRE_CUR.Size = New System.Drawing.Size(29, 13)
        Me.Label_PRE_CUR.TabIndex = 91
        Me.Label_PRE_CUR.Text = "Cur="
        '
        'Label_PRE_MAX
        '
        Me.Label_PRE_MAX.AutoSize = True
        Me.Label_PRE_MAX.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_PRE_MAX.Location = New System.Drawing.Point(501, 84)
        Me.Label_PRE_MAX.Name = "Label_PRE_MAX"
        Me.Label_PRE_MAX.Size = New System.Drawing.Size(33, 13)
        Me.Label_PRE_MAX.TabIndex = 92
        Me.Label_PRE_MAX.Text = "Max="
        '
        'CheckBox_PRE_LIVE
        '
        Me.CheckBox_PRE_LIVE.AutoSize = True
        Me.CheckBox_PRE_LIVE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox_PRE_LIVE.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.CheckBox_PRE_LIVE.Location = New System.Drawing.Point(3, 520)
        Me.CheckBox_PRE_LIVE.Name = "CheckBox_PRE_LIVE"
        Me.CheckBox_PRE_LIVE.Size = New System.Drawing.Size(161, 24)
        Me.CheckBox_PRE_LIVE.TabIndex = 94
        Me.CheckBox_PRE_LIVE.Text = "PRESSURE (KPa)"
        Me.ToolTip1.SetToolTip(Me.CheckBox_PRE_LIVE, "Check to display pressure in real time ")
        Me.CheckBox_PRE_LIVE.UseVisualStyleBackColor = True
        '
        'CheckBox_ALT_LIVE
        '
        Me.CheckBox_ALT_LIVE.AutoSize = True
        Me.CheckBox_ALT_LIVE.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.CheckBox_ALT_LIVE.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.CheckBox_ALT_LIVE.Location = New System.Drawing.Point(3, 597)
        Me.CheckBox_ALT_LIVE.Name = "CheckBox_ALT_LIVE"
        Me.CheckBox_ALT_LIVE.Size = New System.Drawing.Size(133, 24)
        Me.CheckBox_ALT_LIVE.TabIndex = 95
        Me.CheckBox_ALT_LIVE.Text = "ALTITUDE (m)"
        Me.ToolTip1.SetToolTip(Me.CheckBox_ALT_LIVE, "Check to display altitude in real time ")
        Me.CheckBox_ALT_LIVE.UseVisualStyleBackColor = True
        '
        'TextBox_LIVE_INTERVAL
        '
        Me.TextBox_LIVE_INTERVAL.Location = New System.Drawing.Point(97, 699)
        Me.TextBox_LIVE_INTERVAL.Name = "TextBox_LIVE_INTERVAL"
        Me.TextBox_LIVE_INTERVAL.Size = New System.Drawing.Size(29, 20)
        Me.TextBox_LIVE_INTERVAL.TabIndex = 96
        Me.TextBox_LIVE_INTERVAL.Text = "1"
        Me.ToolTip1.SetToolTip(Me.TextBox_LIVE_INTERVAL, "Time interval between real-time updates (min 1 sec) ")
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label12.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label12.Location = New System.Drawing.Point(3, 701)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(92, 16)
        Me.Label12.TabIndex = 97
        Me.Label12.Text = "INTERVAL (s)"
        '
        'Label_ALT_MAX
        '
        Me.Label_ALT_MAX.AutoSize = True
        Me.Label_ALT_MAX.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALT_MAX.Location = New System.Drawing.Point(369, 84)
        Me.Label_ALT_MAX.Name = "Label_ALT_MAX"
        Me.Label_ALT_MAX.Size = New System.Drawing.Size(33, 13)
        Me.Label_ALT_MAX.TabIndex = 100
        Me.Label_ALT_MAX.Text = "Max="
        '
        'Label_ALT_CUR
        '
        Me.Label_ALT_CUR.AutoSize = True
        Me.Label_ALT_CUR.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALT_CUR.Location = New System.Drawing.Point(369, 57)
        Me.Label_ALT_CUR.Name = "Label_ALT_CUR"
        Me.Label_ALT_CUR.Size = New System.Drawing.Size(29, 13)
        Me.Label_ALT_CUR.TabIndex = 99
        Me.Label_ALT_CUR.Text = "Cur="
        '
        'Label_ALT_MIN
        '
        Me.Label_ALT_MIN.AutoSize = True
        Me.Label_ALT_MIN.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALT_MIN.Location = New System.Drawing.Point(369, 30)
        Me.Label_ALT_MIN.Name = "Label_ALT_MIN"
        Me.Label_ALT_MIN.Size = New System.Drawing.Size(30, 13)
        Me.Label_ALT_MIN.TabIndex = 98
        Me.Label_ALT_MIN.Text = "Min="
        '
        'Button_Image
        '
        Me.Button_Image.BackColor = System.Drawing.Color.AliceBlue
        Me.Button_Image.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Image.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Button_Image.Location = New System.Drawing.Point(249, 71)
        Me.Button_Image.Name = "Button_Image"
        Me.Button_Image.Size = New System.Drawing.Size(88, 23)
        Me.Button_Image.TabIndex = 104
        Me.Button_Image.Text = "SCREENSHOT"
        Me.ToolTip1.SetToolTip(Me.Button_Image, "Takes a screenshot of the program screen ")
        Me.Button_Image.UseVisualStyleBackColor = False
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(7, 12)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 127
        Me.RadioButton1.UseVisualStyleBackColor = True
        Me.RadioButton1.Visible = False
        '
        'Label_Vmde
        '
        Me.Label_Vmde.AutoSize = True
        Me.Label_Vmde.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vmde.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vmde.Location = New System.Drawing.Point(966, 91)
        Me.Label_Vmde.Name = "Label_Vmde"
        Me.Label_Vmde.Size = New System.Drawing.Size(46, 15)
        Me.Label_Vmde.TabIndex = 171
        Me.Label_Vmde.Text = "Vmde="
        Me.ToolTip1.SetToolTip(Me.Label_Vmde, "Maximum descending speed")
        '
        'Label_Vdes
        '
        Me.Label_Vdes.AutoSize = True
        Me.Label_Vdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vdes.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vdes.Location = New System.Drawing.Point(966, 62)
        Me.Label_Vdes.Name = "Label_Vdes"
        Me.Label_Vdes.Size = New System.Drawing.Size(41, 15)
        Me.Label_Vdes.TabIndex = 169
        Me.Label_Vdes.Text = "Vdes="
        Me.ToolTip1.SetToolTip(Me.Label_Vdes, "Average descending speed")
        '
        'Label_Vmas
        '
        Me.Label_Vmas.AutoSize = True
        Me.Label_Vmas.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vmas.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vmas.Location = New System.Drawing.Point(966, 33)
        Me.Label_Vmas.Name = "Label_Vmas"
        Me.Label_Vmas.Size = New System.Drawing.Size(45, 15)
        Me.Label_Vmas.TabIndex = 167
        Me.Label_Vmas.Text = "Vmas="
        Me.ToolTip1.SetToolTip(Me.Label_Vmas, "Maximum ascending speed")
        '
        'Label_Vasc
        '
        Me.Label_Vasc.AutoSize = True
        Me.Label_Vasc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Vasc.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Vasc.Location = New System.Drawing.Point(966, 4)
        Me.Label_Vasc.Name = "Label_Vasc"
        Me.Label_Vasc.Size = New System.Drawing.Size(40, 15)
        Me.Label_Vasc.TabIndex = 165
        Me.Label_Vasc.Text = "Vasc="
        Me.ToolTip1.SetToolTip(Me.Label_Vasc, "Average ascending speed")
        '
        'Label_Tdes
        '
        Me.Label_Tdes.AutoSize = True
        Me.Label_Tdes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Tdes.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Tdes.Location = New System.Drawing.Point(840, 91)
        Me.Label_Tdes.Name = "Label_Tdes"
        Me.Label_Tdes.Size = New System.Drawing.Size(41, 15)
        Me.Label_Tdes.TabIndex = 163
        Me.Label_Tdes.Text = "Tdes="
        Me.ToolTip1.SetToolTip(Me.Label_Tdes, "Time to descent")
        '
        'Label_Tasc
        '
        Me.Label_Tasc.AutoSize = True
        Me.Label_Tasc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Tasc.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Tasc.Location = New System.Drawing.Point(840, 62)
        Me.Label_Tasc.Name = "Label_Tasc"
        Me.Label_Tasc.Size = New System.Drawing.Size(40, 15)
        Me.Label_Tasc.TabIndex = 162
        Me.Label_Tasc.Text = "Tasc="
        Me.ToolTip1.SetToolTip(Me.Label_Tasc, "Time to apogee")
        '
        'Label_ALvma
        '
        Me.Label_ALvma.AutoSize = True
        Me.Label_ALvma.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_ALvma.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALvma.Location = New System.Drawing.Point(840, 33)
        Me.Label_ALvma.Name = "Label_ALvma"
        Me.Label_ALvma.Size = New System.Drawing.Size(51, 15)
        Me.Label_ALvma.TabIndex = 161
        Me.Label_ALvma.Text = "ALvma="
        Me.ToolTip1.SetToolTip(Me.Label_ALvma, "Altitude at maximum speed")
        '
        'Label_ALmax
        '
        Me.Label_ALmax.AutoSize = True
        Me.Label_ALmax.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_ALmax.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_ALmax.Location = New System.Drawing.Point(840, 4)
        Me.Label_ALmax.Name = "Label_ALmax"
        Me.Label_ALmax.Size = New System.Drawing.Size(52, 15)
        Me.Label_ALmax.TabIndex = 160
        Me.Label_ALmax.Text = "ALmax="
        Me.ToolTip1.SetToolTip(Me.Label_ALmax, "Maximum altitude")
        '
        'Label_Xep
        '
        Me.Label_Xep.AutoSize = True
        Me.Label_Xep.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Xep.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Xep.Location = New System.Drawing.Point(762, 91)
        Me.Label_Xep.Name = "Label_Xep"
        Me.Label_Xep.Size = New System.Drawing.Size(36, 15)
        Me.Label_Xep.TabIndex = 159
        Me.Label_Xep.Text = "Xep="
        Me.ToolTip1.SetToolTip(Me.Label_Xep, "This data record position is considered as end of the flight")
        '
        'Label_Xsp
        '
        Me.Label_Xsp.AutoSize = True
        Me.Label_Xsp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label_Xsp.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label_Xsp.Location = New System.Drawing.Point(705, 91)
        Me.Label_Xsp.Name = "Label_Xsp"
        Me.Label_Xsp.Size = New System.Drawing.Size(35, 15)
        Me.Label_Xsp.TabIndex = 158
        Me.Label_Xsp.Text = "Xsp="
        Me.ToolTip1.SetToolTip(Me.Label_Xsp, "This data record position is considered as start of the flight")
        '
        'Button_PLOT
        '
        Me.Button_PLOT.Location = New System.Drawing.Point(655, 83)
        Me.Button_PLOT.Name = "Button_PLOT"
        Me.Button_PLOT.Size = New System.Drawing.Size(46, 23)
        Me.Button_PLOT.TabIndex = 149
        Me.Button_PLOT.Text = "PLOT"
        Me.Button_PLOT.UseVisualStyleBackColor = True
        '
        'TextBox_Ymax
        '
        Me.TextBox_Ymax.Location = New System.Drawing.Point(775, 50)
        Me.TextBox_Ymax.Name = "TextBox_Ymax"
        Me.TextBox_Ymax.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Ymax.TabIndex = 157
        Me.ToolTip1.SetToolTip(Me.TextBox_Ymax, "Manually set up the upper chart Y-axis")
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label21.Location = New System.Drawing.Point(736, 54)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(39, 13)
        Me.Label21.TabIndex = 156
        Me.Label21.Text = "Ymax="
        '
        'TextBox_Ymin
        '
        Me.TextBox_Ymin.Location = New System.Drawing.Point(775, 12)
        Me.TextBox_Ymin.Name = "TextBox_Ymin"
        Me.TextBox_Ymin.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Ymin.TabIndex = 155
        Me.ToolTip1.SetToolTip(Me.TextBox_Ymin, "Manually set up the lower chart Y-axis")
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label20.Location = New System.Drawing.Point(736, 16)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(36, 13)
        Me.Label20.TabIndex = 154
        Me.Label20.Text = "Ymin="
        '
        'TextBox_Xmax
        '
        Me.TextBox_Xmax.Location = New System.Drawing.Point(688, 50)
        Me.TextBox_Xmax.Name = "TextBox_Xmax"
        Me.TextBox_Xmax.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Xmax.TabIndex = 153
        Me.ToolTip1.SetToolTip(Me.TextBox_Xmax, "Manually set up the end of flight data record position")
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label19.Location = New System.Drawing.Point(652, 54)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(39, 13)
        Me.Label19.TabIndex = 152
        Me.Label19.Text = "Xmax="
        '
        'TextBox_Xmin
        '
        Me.TextBox_Xmin.Location = New System.Drawing.Point(688, 12)
        Me.TextBox_Xmin.Name = "TextBox_Xmin"
        Me.TextBox_Xmin.Size = New System.Drawing.Size(46, 20)
        Me.TextBox_Xmin.TabIndex = 150
        Me.ToolTip1.SetToolTip(Me.TextBox_Xmin, "Manually set up the start of flight data record position")
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label14.Location = New System.Drawing.Point(652, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 13)
        Me.Label14.TabIndex = 151
        Me.Label14.Text = "Xmin="
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.Label17.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.Label17.Location = New System.Drawing.Point(57, 477)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(109, 24)
        Me.Label17.TabIndex = 180
        Me.Label17.Text = "REAL TIME"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Chart_VEL)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(853, 573)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "SPEED"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Chart_VEL
        '
        ChartArea1.Name = "VEL"
        Me.Chart_VEL.ChartAreas.Add(ChartArea1)
        Me.Chart_VEL.Location = New System.Drawing.Point(0, 0)
        Me.Chart_VEL.Name = "Chart_VEL"
        Series1.BorderWidth = 2
        Series1.ChartArea = "VEL"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series1.Name = "VEL"
        Me.Chart_VEL.Series.Add(Series1)
        Me.Chart_VEL.Size = New System.Drawing.Size(855, 576)
        Me.Chart_VEL.TabIndex = 2
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.Navy
        Me.TabPage2.Controls.Add(Me.Chart_PRE)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(853, 573)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "PRESSURE"
        '
        'Chart_PRE
        '
        ChartArea2.Name = "PRE"
        Me.Chart_PRE.ChartAreas.Add(ChartArea2)
        Me.Chart_PRE.Location = New System.Drawing.Point(0, 0)
        Me.Chart_PRE.Name = "Chart_PRE"
        Series2.BorderWidth = 2
        Series2.ChartArea = "PRE"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series2.Name = "PRE"
        Me.Chart_PRE.Series.Add(Series2)
        Me.Chart_PRE.Size = New System.Drawing.Size(855, 576)
        Me.Chart_PRE.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Navy
        Me.TabPage1.Controls.Add(Me.Chart_ALT)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(853, 573)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "ALTITUDE"
        '
        'Chart_ALT
        '
        ChartArea3.Name = "ALT"
        Me.Chart_ALT.ChartAreas.Add(ChartArea3)
        Me.Chart_ALT.Location = New System.Drawing.Point(0, 0)
        Me.Chart_ALT.Name = "Chart_ALT"
        Series3.BorderWidth = 2
        Series3.ChartArea = "ALT"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
        Series3.Name = "ALT"
        Me.Chart_ALT.Series.Add(Series3)
        Me.Chart_ALT.Size = New System.Drawing.Size(855, 576)
        Me.Chart_ALT.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(232, 120)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(861, 602)
        Me.TabControl1.TabIndex = 85
        '
        'Timer2
        '
        Me.Timer2.Interval = 1
        '
        'GARVEVEL_APP
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(1099, 725)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Label_Vmde)
        Me.Controls.Add(Me.Label_Vdes)
        Me.Controls.Add(Me.Label_Vmas)
        Me.Controls.Add(Me.Label_Vasc)
        Me.Controls.Add(Me.Label_Tdes)
        Me.Controls.Add(Me.Label_Tasc)
        Me.Controls.Add(Me.Label_ALvma)
        Me.Controls.Add(Me.Label_ALmax)
        Me.Controls.Add(Me.Label_Xep)
        Me.Controls.Add(Me.Button_PLOT)
        Me.Controls.Add(Me.TextBox_Ymax)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.TextBox_Ymin)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.TextBox_Xmax)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.TextBox_Xmin)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Button_Image)
        Me.Controls.Add(Me.Label_ALT_MAX)
        Me.Controls.Add(Me.Label_ALT_CUR)
        Me.Controls.Add(Me.Label_ALT_MIN)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.TextBox_LIVE_INTERVAL)
        Me.Controls.Add(Me.CheckBox_ALT_LIVE)
        Me.Controls.Add(Me.CheckBox_PRE_LIVE)
        Me.Controls.Add(Me.Label_PRE_MAX)
        Me.Controls.Add(Me.Label_PRE_CUR)
        Me.Controls.Add(Me.Label_PRE_MIN)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Button_RUN)
        Me.Controls.Add(Me.TextBox_LIVE_ALT)
        Me.Controls.Add(Me.TextBox_LIVE_PRE)
        Me.Controls.Add(Me.Button_CLEAR)
        Me.Controls.Add(Me.TextBox_INPUT)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RadioButton_SAVE)
        Me.Controls.Add(Me.RadioButton_OPEN)
        Me.Controls.Add(Me.RadioButton_FORMAT_MEMORY)
        Me.Controls.Add(Me.RadioButton_DOWNLOAD_MEMORY)
        Me.Controls.Add(Me.RadioButton_REAL_TIME)
        Me.Controls.Add(Me.Button_ALTIMETER_M)
        Me.Controls.Add(Me.Label_Xsp)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(1105, 753)
        Me.MinimumSize = New System.Drawing.Size(1105, 753)
        Me.Name = "GARVEVEL_APP"
        Me.Text = "GARVEVEL ALTIMETER M   (John Sample ©) "
        Me.TabPage4.ResumeLayout(False)
        CType(Me.Chart_VEL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.Chart_PRE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        CType(Me.Chart_ALT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Button_ALTIMETER_M As System.Windows.Forms.Button
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents RectangleShape1 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape3 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape2 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape4 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RadioButton_REAL_TIME As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_DOWNLOAD_MEMORY As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_FORMAT_MEMORY As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_OPEN As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_SAVE As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RectangleShape5 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents TextBox_INPUT As System.Windows.Forms.TextBox
    Friend WithEvents Button_CLEAR As System.Windows.Forms.Button
    Friend WithEvents TextBox_LIVE_PRE As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_LIVE_ALT As System.Windows.Forms.TextBox
    Friend WithEvents Button_RUN As System.Windows.Forms.Button
    Friend WithEvents RectangleShape9 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape8 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents RectangleShape7 As Microsoft.VisualBasic.PowerPacks.RectangleShape
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label_PRE_MIN As System.Windows.Forms.Label
    Friend WithEvents Label_PRE_CUR As System.Windows.Forms.Label
    Friend WithEvents Label_PRE_MAX As System.Windows.Forms.Label
    Friend WithEvents CheckBox_PRE_LIVE As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_ALT_LIVE As System.Windows.Forms.CheckBox
    Friend WithEvents TextBox_LIVE_INTERVAL As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label_ALT_MAX As System.Windows.Forms.Label
    Friend WithEvents Label_ALT_CUR As System.Windows.Forms.Label
    Friend WithEvents Label_ALT_MIN As System.Windows.Forms.Label
    Friend WithEvents Button_Image As System.Windows.Forms.Button
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label_Vmde As System.Windows.Forms.Label
    Friend WithEvents Label_Vdes As System.Windows.Forms.Label
    Friend WithEvents Label_Vmas As System.Windows.Forms.Label
    Friend WithEvents Label_Vasc As System.Windows.Forms.Label
    Friend WithEvents Label_Tdes As System.Windows.Forms.Label
    Friend WithEvents Label_Tasc As System.Windows.Forms.Label
    Friend WithEvents Label_ALvma As System.Windows.Forms.Label
    Friend WithEvents Label_ALmax As System.Windows.Forms.Label
    Friend WithEvents Label_Xep As System.Windows.Forms.Label
    Friend WithEvents Label_Xsp As System.Windows.Forms.Label
    Friend WithEvents Button_PLOT As System.Windows.Forms.Button
    Friend WithEvents TextBox_Ymax As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Ymin As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Xmax As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Xmin As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Chart_VEL As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Chart_PRE As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents Chart_ALT As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Timer2 As System.Windows.Forms.Timer

End Class
