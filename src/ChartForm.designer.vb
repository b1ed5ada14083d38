<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ChartForm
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
        Dim ChartArea12 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend12 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ChartForm))
        Me.tstMain = New System.Windows.Forms.ToolStrip()
        Me.btnSaveChart = New System.Windows.Forms.ToolStripDropDownButton()
        Me.SaveAsChartFilecxchtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToImageToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportToRTEToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnLoadChart = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblChartType = New System.Windows.Forms.ToolStripLabel()
        Me.cmbChartTypes = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btnHelp = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RenamingPointsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WhyDidMySeriesNameChangeToPointToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.HowDoIExportToTheRichTextEditorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.spcContent = New System.Windows.Forms.SplitContainer()
        Me.tbcManagement = New System.Windows.Forms.TabControl()
        Me.tpData = New System.Windows.Forms.TabPage()
        Me.grpAddData = New System.Windows.Forms.GroupBox()
        Me.btnSetSeriesColour = New System.Windows.Forms.Button()
        Me.grpPoints = New System.Windows.Forms.GroupBox()
        Me.btnAddtoPoint = New System.Windows.Forms.Button()
        Me.btnSetPointColour = New System.Windows.Forms.Button()
        Me.btnDuplicate = New System.Windows.Forms.Button()
        Me.btnDeleteAtPoint = New System.Windows.Forms.Button()
        Me.cmbPointRemove = New System.Windows.Forms.ComboBox()
        Me.btnRenameSeries = New System.Windows.Forms.Button()
        Me.btnClearData = New System.Windows.Forms.Button()
        Me.btnRemoveSeries = New System.Windows.Forms.Button()
        Me.lblSeries = New System.Windows.Forms.Label()
        Me.cmbSeriesList = New System.Windows.Forms.ComboBox()
        Me.btnAddData = New System.Windows.Forms.Button()
        Me.btnAddSeries = New System.Windows.Forms.Button()
        Me.tpLabelsLegends = New System.Windows.Forms.TabPage()
        Me.grpLegends = New System.Windows.Forms.GroupBox()
        Me.btnSetLegend = New System.Windows.Forms.Button()
        Me.grpLabels = New System.Windows.Forms.GroupBox()
        Me.chkShowCount = New System.Windows.Forms.CheckBox()
        Me.cmbPointsX = New System.Windows.Forms.ComboBox()
        Me.lblPointX = New System.Windows.Forms.Label()
        Me.btnSetX = New System.Windows.Forms.Button()
        Me.btnTitleY = New System.Windows.Forms.Button()
        Me.btnTitleX = New System.Windows.Forms.Button()
        Me.tpChartFX = New System.Windows.Forms.TabPage()
        Me.grp3DOptions = New System.Windows.Forms.GroupBox()
        Me.chkRealisticLighting = New System.Windows.Forms.CheckBox()
        Me.grpPerspective = New System.Windows.Forms.GroupBox()
        Me.btnIncreasePerspective = New System.Windows.Forms.Button()
        Me.btnDecreasePerspective = New System.Windows.Forms.Button()
        Me.lblPerspective = New System.Windows.Forms.Label()
        Me.chkGroupData = New System.Windows.Forms.CheckBox()
        Me.chkInvertWall = New System.Windows.Forms.CheckBox()
        Me.grpIncline = New System.Windows.Forms.GroupBox()
        Me.btnIncreaseTilt = New System.Windows.Forms.Button()
        Me.btnDecreaseTilt = New System.Windows.Forms.Button()
        Me.lblTilt = New System.Windows.Forms.Label()
        Me.grp3DRotation = New System.Windows.Forms.GroupBox()
        Me.btnIncreaseRotation = New System.Windows.Forms.Button()
        Me.btnDecreaseRotation = New System.Windows.Forms.Button()
        Me.lbl3DRotation = New System.Windows.Forms.Label()
        Me.chk3DEnabled = New System.Windows.Forms.CheckBox()
        Me.grpPalette = New System.Windows.Forms.GroupBox()
        Me.btnLegendColour = New System.Windows.Forms.Button()
        Me.btnChartTextColour = New System.Windows.Forms.Button()
        Me.btnLegendBGColour = New System.Windows.Forms.Button()
        Me.btnLegendBorderColour = New System.Windows.Forms.Button()
        Me.btnOuterBGColour = New System.Windows.Forms.Button()
        Me.chkLegendBorder = New System.Windows.Forms.CheckBox()
        Me.btnAreaBorderColour = New System.Windows.Forms.Button()
        Me.chkShowBorder = New System.Windows.Forms.CheckBox()
        Me.btnSetBackgroundColour = New System.Windows.Forms.Button()
        Me.cmbPalette = New System.Windows.Forms.ComboBox()
        Me.pnlChart = New System.Windows.Forms.Panel()
        Me.chtMain = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.CanIUseTheChartsInAnotherProgramToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.tstMain.SuspendLayout()
        CType(Me.spcContent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.spcContent.Panel1.SuspendLayout()
        Me.spcContent.Panel2.SuspendLayout()
        Me.spcContent.SuspendLayout()
        Me.tbcManagement.SuspendLayout()
        Me.tpData.SuspendLayout()
        Me.grpAddData.SuspendLayout()
        Me.grpPoints.SuspendLayout()
        Me.tpLabelsLegends.SuspendLayout()
        Me.grpLegends.SuspendLayout()
        Me.grpLabels.SuspendLayout()
        Me.tpChartFX.SuspendLayout()
        Me.grp3DOptions.SuspendLayout()
        Me.grpPerspective.SuspendLayout()
        Me.grpIncline.SuspendLayout()
        Me.grp3DRotation.SuspendLayout()
        Me.grpPalette.SuspendLayout()
        Me.pnlChart.SuspendLayout()
        CType(Me.chtMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'tstMain
        '
        Me.tstMain.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tstMain.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnLoadChart, Me.ToolStripSeparator2, Me.btnSaveChart, Me.ToolStripSeparator1, Me.lblChartType, Me.cmbChartTypes, Me.ToolStripSeparator3, Me.btnHelp})
        Me.tstMain.Location = New System.Drawing.Point(0, 0)
        Me.tstMain.Name = "tstMain"
        Me.tstMain.Size = New System.Drawing.Size(759, 25)
        Me.tstMain.TabIndex = 6
        Me.tstMain.Text = "ToolStrip1"
        '
        'btnSaveChart
        '
        Me.btnSaveChart.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SaveAsChartFilecxchtToolStripMenuItem, Me.ExportToImageToolStripMenuItem, Me.ExportToRTEToolStripMenuItem})
        Me.btnSaveChart.Image = CType(resources.GetObject("btnSaveChart.Image"), System.Drawing.Image)
        Me.btnSaveChart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnSaveChart.Name = "btnSaveChart"
        Me.btnSaveChart.Size = New System.Drawing.Size(92, 22)
        Me.btnSaveChart.Text = "Save Chart"
        '
        'SaveAsChartFilecxchtToolStripMenuItem
        '
        Me.SaveAsChartFilecxchtToolStripMenuItem.Name = "SaveAsChartFilecxchtToolStripMenuItem"
        Me.SaveAsChartFilecxchtToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.SaveAsChartFilecxchtToolStripMenuItem.Text = "Save as Chart File (.cxcht)"
        '
        'ExportToImageToolStripMenuItem
        '
        Me.ExportToImageToolStripMenuItem.Name = "ExportToImageToolStripMenuItem"
        Me.ExportToImageToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ExportToImageToolStripMenuItem.Text = "Export to Image"
        '
        'ExportToRTEToolStripMenuItem
        '
        Me.ExportToRTEToolStripMenuItem.Name = "ExportToRTEToolStripMenuItem"
        Me.ExportToRTEToolStripMenuItem.Size = New System.Drawing.Size(207, 22)
        Me.ExportToRTEToolStripMenuItem.Text = "Export to RTE"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'btnLoadChart
        '
        Me.btnLoadChart.Image = CType(resources.GetObject("btnLoadChart.Image"), System.Drawing.Image)
        Me.btnLoadChart.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnLoadChart.Name = "btnLoadChart"
        Me.btnLoadChart.Size = New System.Drawing.Size(85, 22)
        Me.btnLoadChart.Text = "Load Chart"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'lblChartType
        '
        Me.lblChartType.Name = "lblChartType"
        Me.lblChartType.Size = New System.Drawing.Size(68, 22)
        Me.lblChartType.Text = "Chart Type:"
        '
        'cmbChartTypes
        '
        Me.cmbChartTypes.Items.AddRange(New Object() {"Area", "Bar", "Bubble", "Candlestick", "Column", "Doughnut", "FastLine", "FastPoint", "Funnel", "Line", "Pie", "Point", "Polar", "Pyramid", "Radar", "Range", "Range Bar", "Range Column", "Spline", "Spline Area", "Spline Range", "Stacked Area", "Stacked Area Percentage", "Stacked Bar", "Stacked Bar Percentage", "Stacked Column", "Stacked Column Percentage", "StepLine", "Stock"})
        Me.cmbChartTypes.Name = "cmbChartTypes"
        Me.cmbChartTypes.Size = New System.Drawing.Size(121, 25)
        Me.cmbChartTypes.Sorted = True
        Me.cmbChartTypes.Text = "Column"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'btnHelp
        '
        Me.btnHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenamingPointsToolStripMenuItem, Me.WhyDidMySeriesNameChangeToPointToolStripMenuItem, Me.ToolStripSeparator5, Me.HowDoIExportToTheRichTextEditorToolStripMenuItem, Me.ToolStripSeparator4, Me.CanIUseTheChartsInAnotherProgramToolStripMenuItem})
        Me.btnHelp.Image = My.Resources.Resources.help
        Me.btnHelp.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(61, 22)
        Me.btnHelp.Text = "Help"
        '
        'RenamingPointsToolStripMenuItem
        '
        Me.RenamingPointsToolStripMenuItem.Name = "RenamingPointsToolStripMenuItem"
        Me.RenamingPointsToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.RenamingPointsToolStripMenuItem.Text = "Renaming Points"
        '
        'WhyDidMySeriesNameChangeToPointToolStripMenuItem
        '
        Me.WhyDidMySeriesNameChangeToPointToolStripMenuItem.Name = "WhyDidMySeriesNameChangeToPointToolStripMenuItem"
        Me.WhyDidMySeriesNameChangeToPointToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.WhyDidMySeriesNameChangeToPointToolStripMenuItem.Text = "Why did my Series name change to Point?"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(293, 6)
        '
        'HowDoIExportToTheRichTextEditorToolStripMenuItem
        '
        Me.HowDoIExportToTheRichTextEditorToolStripMenuItem.Name = "HowDoIExportToTheRichTextEditorToolStripMenuItem"
        Me.HowDoIExportToTheRichTextEditorToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.HowDoIExportToTheRichTextEditorToolStripMenuItem.Text = "How do I export to the RichText Editor?"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(293, 6)
        '
        'spcContent
        '
        Me.spcContent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.spcContent.Location = New System.Drawing.Point(0, 25)
        Me.spcContent.Name = "spcContent"
        '
        'spcContent.Panel1
        '
        Me.spcContent.Panel1.Controls.Add(Me.tbcManagement)
        '
        'spcContent.Panel2
        '
        Me.spcContent.Panel2.Controls.Add(Me.pnlChart)
        Me.spcContent.Size = New System.Drawing.Size(759, 705)
        Me.spcContent.SplitterDistance = 338
        Me.spcContent.TabIndex = 8
        '
        'tbcManagement
        '
        Me.tbcManagement.Controls.Add(Me.tpData)
        Me.tbcManagement.Controls.Add(Me.tpLabelsLegends)
        Me.tbcManagement.Controls.Add(Me.tpChartFX)
        Me.tbcManagement.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbcManagement.Location = New System.Drawing.Point(0, 0)
        Me.tbcManagement.Multiline = True
        Me.tbcManagement.Name = "tbcManagement"
        Me.tbcManagement.SelectedIndex = 0
        Me.tbcManagement.Size = New System.Drawing.Size(338, 705)
        Me.tbcManagement.TabIndex = 8
        '
        'tpData
        '
        Me.tpData.Controls.Add(Me.grpAddData)
        Me.tpData.Location = New System.Drawing.Point(4, 22)
        Me.tpData.Name = "tpData"
        Me.tpData.Padding = New System.Windows.Forms.Padding(3)
        Me.tpData.Size = New System.Drawing.Size(330, 679)
        Me.tpData.TabIndex = 0
        Me.tpData.Text = "Data Management"
        Me.tpData.UseVisualStyleBackColor = True
        '
        'grpAddData
        '
        Me.grpAddData.Controls.Add(Me.btnSetSeriesColour)
        Me.grpAddData.Controls.Add(Me.grpPoints)
        Me.grpAddData.Controls.Add(Me.btnRenameSeries)
        Me.grpAddData.Controls.Add(Me.btnClearData)
        Me.grpAddData.Controls.Add(Me.btnRemoveSeries)
        Me.grpAddData.Controls.Add(Me.lblSeries)
        Me.grpAddData.Controls.Add(Me.cmbSeriesList)
        Me.grpAddData.Controls.Add(Me.btnAddData)
        Me.grpAddData.Controls.Add(Me.btnAddSeries)
        Me.grpAddData.Location = New System.Drawing.Point(9, 6)
        Me.grpAddData.Name = "grpAddData"
        Me.grpAddData.Size = New System.Drawing.Size(315, 268)
        Me.grpAddData.TabIndex = 5
        Me.grpAddData.TabStop = False
        Me.grpAddData.Text = "Data Management"
        '
        'btnSetSeriesColour
        '
        Me.btnSetSeriesColour.Location = New System.Drawing.Point(134, 118)
        Me.btnSetSeriesColour.Name = "btnSetSeriesColour"
        Me.btnSetSeriesColour.Size = New System.Drawing.Size(108, 23)
        Me.btnSetSeriesColour.TabIndex = 11
        Me.btnSetSeriesColour.Text = "Series colour"
        Me.btnSetSeriesColour.UseVisualStyleBackColor = True
        '
        'grpPoints
        '
        Me.grpPoints.Controls.Add(Me.btnAddtoPoint)
        Me.grpPoints.Controls.Add(Me.btnSetPointColour)
        Me.grpPoints.Controls.Add(Me.btnDuplicate)
        Me.grpPoints.Controls.Add(Me.btnDeleteAtPoint)
        Me.grpPoints.Controls.Add(Me.cmbPointRemove)
        Me.grpPoints.Location = New System.Drawing.Point(9, 147)
        Me.grpPoints.Name = "grpPoints"
        Me.grpPoints.Size = New System.Drawing.Size(300, 115)
        Me.grpPoints.TabIndex = 12
        Me.grpPoints.TabStop = False
        Me.grpPoints.Text = "Point Data"
        '
        'btnAddtoPoint
        '
        Me.btnAddtoPoint.Location = New System.Drawing.Point(89, 19)
        Me.btnAddtoPoint.Name = "btnAddtoPoint"
        Me.btnAddtoPoint.Size = New System.Drawing.Size(87, 25)
        Me.btnAddtoPoint.TabIndex = 13
        Me.btnAddtoPoint.Text = "Change Data"
        Me.btnAddtoPoint.UseVisualStyleBackColor = True
        '
        'btnSetPointColour
        '
        Me.btnSetPointColour.Location = New System.Drawing.Point(182, 47)
        Me.btnSetPointColour.Name = "btnSetPointColour"
        Me.btnSetPointColour.Size = New System.Drawing.Size(102, 25)
        Me.btnSetPointColour.TabIndex = 12
        Me.btnSetPointColour.Text = "Change colour"
        Me.btnSetPointColour.UseVisualStyleBackColor = True
        '
        'btnDuplicate
        '
        Me.btnDuplicate.Location = New System.Drawing.Point(89, 47)
        Me.btnDuplicate.Name = "btnDuplicate"
        Me.btnDuplicate.Size = New System.Drawing.Size(87, 25)
        Me.btnDuplicate.TabIndex = 10
        Me.btnDuplicate.Text = "Duplicate Point"
        Me.btnDuplicate.UseVisualStyleBackColor = True
        '
        'btnDeleteAtPoint
        '
        Me.btnDeleteAtPoint.Location = New System.Drawing.Point(182, 19)
        Me.btnDeleteAtPoint.Name = "btnDeleteAtPoint"
        Me.btnDeleteAtPoint.Size = New System.Drawing.Size(102, 25)
        Me.btnDeleteAtPoint.TabIndex = 9
        Me.btnDeleteAtPoint.Text = "Delete Data here"
        Me.btnDeleteAtPoint.UseVisualStyleBackColor = True
        '
        'cmbPointRemove
        '
        Me.cmbPointRemove.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPointRemove.FormattingEnabled = True
        Me.cmbPointRemove.Location = New System.Drawing.Point(10, 19)
        Me.cmbPointRemove.Name = "cmbPointRemove"
        Me.cmbPointRemove.Size = New System.Drawing.Size(73, 21)
        Me.cmbPointRemove.TabIndex = 6
        '
        'btnRenameSeries
        '
        Me.btnRenameSeries.Location = New System.Drawing.Point(9, 118)
        Me.btnRenameSeries.Name = "btnRenameSeries"
        Me.btnRenameSeries.Size = New System.Drawing.Size(119, 23)
        Me.btnRenameSeries.TabIndex = 8
        Me.btnRenameSeries.Text = "Rename series"
        Me.btnRenameSeries.UseVisualStyleBackColor = True
        '
        'btnClearData
        '
        Me.btnClearData.Location = New System.Drawing.Point(134, 60)
        Me.btnClearData.Name = "btnClearData"
        Me.btnClearData.Size = New System.Drawing.Size(108, 23)
        Me.btnClearData.TabIndex = 7
        Me.btnClearData.Text = "Clear All Data"
        Me.btnClearData.UseVisualStyleBackColor = True
        '
        'btnRemoveSeries
        '
        Me.btnRemoveSeries.Location = New System.Drawing.Point(134, 89)
        Me.btnRemoveSeries.Name = "btnRemoveSeries"
        Me.btnRemoveSeries.Size = New System.Drawing.Size(108, 23)
        Me.btnRemoveSeries.TabIndex = 6
        Me.btnRemoveSeries.Text = "Remove series"
        Me.btnRemoveSeries.UseVisualStyleBackColor = True
        '
        'lblSeries
        '
        Me.lblSeries.AutoSize = True
        Me.lblSeries.Location = New System.Drawing.Point(6, 42)
        Me.lblSeries.Name = "lblSeries"
        Me.lblSeries.Size = New System.Drawing.Size(67, 13)
        Me.lblSeries.TabIndex = 5
        Me.lblSeries.Text = "Listed Series"
        '
        'cmbSeriesList
        '
        Me.cmbSeriesList.FormattingEnabled = True
        Me.cmbSeriesList.Location = New System.Drawing.Point(7, 18)
        Me.cmbSeriesList.Name = "cmbSeriesList"
        Me.cmbSeriesList.Size = New System.Drawing.Size(235, 21)
        Me.cmbSeriesList.TabIndex = 4
        '
        'btnAddData
        '
        Me.btnAddData.Location = New System.Drawing.Point(7, 60)
        Me.btnAddData.Name = "btnAddData"
        Me.btnAddData.Size = New System.Drawing.Size(121, 23)
        Me.btnAddData.TabIndex = 3
        Me.btnAddData.Text = "Add new data"
        Me.btnAddData.UseVisualStyleBackColor = True
        '
        'btnAddSeries
        '
        Me.btnAddSeries.Location = New System.Drawing.Point(7, 89)
        Me.btnAddSeries.Name = "btnAddSeries"
        Me.btnAddSeries.Size = New System.Drawing.Size(121, 23)
        Me.btnAddSeries.TabIndex = 2
        Me.btnAddSeries.Text = "Add new series"
        Me.btnAddSeries.UseVisualStyleBackColor = True
        '
        'tpLabelsLegends
        '
        Me.tpLabelsLegends.Controls.Add(Me.grpLegends)
        Me.tpLabelsLegends.Location = New System.Drawing.Point(4, 22)
        Me.tpLabelsLegends.Name = "tpLabelsLegends"
        Me.tpLabelsLegends.Padding = New System.Windows.Forms.Padding(3)
        Me.tpLabelsLegends.Size = New System.Drawing.Size(330, 679)
        Me.tpLabelsLegends.TabIndex = 2
        Me.tpLabelsLegends.Text = "Labels & Legends"
        Me.tpLabelsLegends.UseVisualStyleBackColor = True
        '
        'grpLegends
        '
        Me.grpLegends.Controls.Add(Me.btnSetLegend)
        Me.grpLegends.Controls.Add(Me.grpLabels)
        Me.grpLegends.Controls.Add(Me.btnTitleY)
        Me.grpLegends.Controls.Add(Me.btnTitleX)
        Me.grpLegends.Location = New System.Drawing.Point(6, 6)
        Me.grpLegends.Name = "grpLegends"
        Me.grpLegends.Size = New System.Drawing.Size(318, 167)
        Me.grpLegends.TabIndex = 6
        Me.grpLegends.TabStop = False
        Me.grpLegends.Text = "Titles + Legend"
        '
        'btnSetLegend
        '
        Me.btnSetLegend.Location = New System.Drawing.Point(6, 128)
        Me.btnSetLegend.Name = "btnSetLegend"
        Me.btnSetLegend.Size = New System.Drawing.Size(119, 23)
        Me.btnSetLegend.TabIndex = 3
        Me.btnSetLegend.Text = "Set Series Legend"
        Me.btnSetLegend.UseVisualStyleBackColor = True
        '
        'grpLabels
        '
        Me.grpLabels.Controls.Add(Me.chkShowCount)
        Me.grpLabels.Controls.Add(Me.cmbPointsX)
        Me.grpLabels.Controls.Add(Me.lblPointX)
        Me.grpLabels.Controls.Add(Me.btnSetX)
        Me.grpLabels.Location = New System.Drawing.Point(2, 49)
        Me.grpLabels.Name = "grpLabels"
        Me.grpLabels.Size = New System.Drawing.Size(310, 73)
        Me.grpLabels.TabIndex = 2
        Me.grpLabels.TabStop = False
        Me.grpLabels.Text = "Labels"
        '
        'chkShowCount
        '
        Me.chkShowCount.AutoSize = True
        Me.chkShowCount.Location = New System.Drawing.Point(9, 48)
        Me.chkShowCount.Name = "chkShowCount"
        Me.chkShowCount.Size = New System.Drawing.Size(173, 17)
        Me.chkShowCount.TabIndex = 7
        Me.chkShowCount.Text = "Use data count instead of label"
        Me.chkShowCount.UseVisualStyleBackColor = True
        '
        'cmbPointsX
        '
        Me.cmbPointsX.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPointsX.FormattingEnabled = True
        Me.cmbPointsX.Location = New System.Drawing.Point(46, 20)
        Me.cmbPointsX.Name = "cmbPointsX"
        Me.cmbPointsX.Size = New System.Drawing.Size(73, 21)
        Me.cmbPointsX.TabIndex = 2
        '
        'lblPointX
        '
        Me.lblPointX.AutoSize = True
        Me.lblPointX.Location = New System.Drawing.Point(6, 24)
        Me.lblPointX.Name = "lblPointX"
        Me.lblPointX.Size = New System.Drawing.Size(34, 13)
        Me.lblPointX.TabIndex = 1
        Me.lblPointX.Text = "Point:"
        '
        'btnSetX
        '
        Me.btnSetX.Location = New System.Drawing.Point(125, 19)
        Me.btnSetX.Name = "btnSetX"
        Me.btnSetX.Size = New System.Drawing.Size(90, 23)
        Me.btnSetX.TabIndex = 0
        Me.btnSetX.Text = "Set Label (X)"
        Me.btnSetX.UseVisualStyleBackColor = True
        '
        'btnTitleY
        '
        Me.btnTitleY.Location = New System.Drawing.Point(134, 19)
        Me.btnTitleY.Name = "btnTitleY"
        Me.btnTitleY.Size = New System.Drawing.Size(119, 23)
        Me.btnTitleY.TabIndex = 1
        Me.btnTitleY.Text = "Change Title (Y-Axis)"
        Me.btnTitleY.UseVisualStyleBackColor = True
        '
        'btnTitleX
        '
        Me.btnTitleX.Location = New System.Drawing.Point(9, 19)
        Me.btnTitleX.Name = "btnTitleX"
        Me.btnTitleX.Size = New System.Drawing.Size(119, 23)
        Me.btnTitleX.TabIndex = 0
        Me.btnTitleX.Text = "Change Title (X-Axis)"
        Me.btnTitleX.UseVisualStyleBackColor = True
        '
        'tpChartFX
        '
        Me.tpChartFX.Controls.Add(Me.grp3DOptions)
        Me.tpChartFX.Controls.Add(Me.grpPalette)
        Me.tpChartFX.Location = New System.Drawing.Point(4, 22)
        Me.tpChartFX.Name = "tpChartFX"
        Me.tpChartFX.Padding = New System.Windows.Forms.Padding(3)
        Me.tpChartFX.Size = New System.Drawing.Size(330, 679)
        Me.tpChartFX.TabIndex = 3
        Me.tpChartFX.Text = "Style & FX"
        Me.tpChartFX.UseVisualStyleBackColor = True
        '
        'grp3DOptions
        '
        Me.grp3DOptions.Controls.Add(Me.chkRealisticLighting)
        Me.grp3DOptions.Controls.Add(Me.grpPerspective)
        Me.grp3DOptions.Controls.Add(Me.chkGroupData)
        Me.grp3DOptions.Controls.Add(Me.chkInvertWall)
        Me.grp3DOptions.Controls.Add(Me.grpIncline)
        Me.grp3DOptions.Controls.Add(Me.grp3DRotation)
        Me.grp3DOptions.Controls.Add(Me.chk3DEnabled)
        Me.grp3DOptions.Location = New System.Drawing.Point(8, 180)
        Me.grp3DOptions.Name = "grp3DOptions"
        Me.grp3DOptions.Size = New System.Drawing.Size(316, 167)
        Me.grp3DOptions.TabIndex = 1
        Me.grp3DOptions.TabStop = False
        Me.grp3DOptions.Text = "3D Options"
        '
        'chkRealisticLighting
        '
        Me.chkRealisticLighting.AutoSize = True
        Me.chkRealisticLighting.Location = New System.Drawing.Point(7, 101)
        Me.chkRealisticLighting.Name = "chkRealisticLighting"
        Me.chkRealisticLighting.Size = New System.Drawing.Size(63, 17)
        Me.chkRealisticLighting.TabIndex = 6
        Me.chkRealisticLighting.Text = "Lighting"
        Me.chkRealisticLighting.UseVisualStyleBackColor = True
        '
        'grpPerspective
        '
        Me.grpPerspective.Controls.Add(Me.btnIncreasePerspective)
        Me.grpPerspective.Controls.Add(Me.btnDecreasePerspective)
        Me.grpPerspective.Controls.Add(Me.lblPerspective)
        Me.grpPerspective.Location = New System.Drawing.Point(119, 111)
        Me.grpPerspective.Name = "grpPerspective"
        Me.grpPerspective.Size = New System.Drawing.Size(191, 45)
        Me.grpPerspective.TabIndex = 4
        Me.grpPerspective.TabStop = False
        Me.grpPerspective.Text = "Perspective"
        '
        'btnIncreasePerspective
        '
        Me.btnIncreasePerspective.Location = New System.Drawing.Point(113, 14)
        Me.btnIncreasePerspective.Name = "btnIncreasePerspective"
        Me.btnIncreasePerspective.Size = New System.Drawing.Size(75, 23)
        Me.btnIncreasePerspective.TabIndex = 2
        Me.btnIncreasePerspective.Text = "Increase"
        Me.btnIncreasePerspective.UseVisualStyleBackColor = True
        '
        'btnDecreasePerspective
        '
        Me.btnDecreasePerspective.Location = New System.Drawing.Point(6, 14)
        Me.btnDecreasePerspective.Name = "btnDecreasePerspective"
        Me.btnDecreasePerspective.Size = New System.Drawing.Size(75, 23)
        Me.btnDecreasePerspective.TabIndex = 1
        Me.btnDecreasePerspective.Text = "Decrease"
        Me.btnDecreasePerspective.UseVisualStyleBackColor = True
        '
        'lblPerspective
        '
        Me.lblPerspective.AutoSize = True
        Me.lblPerspective.Location = New System.Drawing.Point(82, 20)
        Me.lblPerspective.Name = "lblPerspective"
        Me.lblPerspective.Size = New System.Drawing.Size(13, 13)
        Me.lblPerspective.TabIndex = 0
        Me.lblPerspective.Text = "0"
        '
        'chkGroupData
        '
        Me.chkGroupData.Location = New System.Drawing.Point(6, 64)
        Me.chkGroupData.Name = "chkGroupData"
        Me.chkGroupData.Size = New System.Drawing.Size(106, 31)
        Me.chkGroupData.TabIndex = 5
        Me.chkGroupData.Text = "Distinct data rows / clusters"
        Me.chkGroupData.UseVisualStyleBackColor = True
        '
        'chkInvertWall
        '
        Me.chkInvertWall.AutoSize = True
        Me.chkInvertWall.Location = New System.Drawing.Point(7, 42)
        Me.chkInvertWall.Name = "chkInvertWall"
        Me.chkInvertWall.Size = New System.Drawing.Size(96, 17)
        Me.chkInvertWall.TabIndex = 4
        Me.chkInvertWall.Text = "Isometric Chart"
        Me.chkInvertWall.UseVisualStyleBackColor = True
        '
        'grpIncline
        '
        Me.grpIncline.Controls.Add(Me.btnIncreaseTilt)
        Me.grpIncline.Controls.Add(Me.btnDecreaseTilt)
        Me.grpIncline.Controls.Add(Me.lblTilt)
        Me.grpIncline.Location = New System.Drawing.Point(119, 60)
        Me.grpIncline.Name = "grpIncline"
        Me.grpIncline.Size = New System.Drawing.Size(191, 45)
        Me.grpIncline.TabIndex = 3
        Me.grpIncline.TabStop = False
        Me.grpIncline.Text = "Tilt / Incline"
        '
        'btnIncreaseTilt
        '
        Me.btnIncreaseTilt.Location = New System.Drawing.Point(113, 14)
        Me.btnIncreaseTilt.Name = "btnIncreaseTilt"
        Me.btnIncreaseTilt.Size = New System.Drawing.Size(75, 23)
        Me.btnIncreaseTilt.TabIndex = 2
        Me.btnIncreaseTilt.Text = "Increase"
        Me.btnIncreaseTilt.UseVisualStyleBackColor = True
        '
        'btnDecreaseTilt
        '
        Me.btnDecreaseTilt.Location = New System.Drawing.Point(6, 14)
        Me.btnDecreaseTilt.Name = "btnDecreaseTilt"
        Me.btnDecreaseTilt.Size = New System.Drawing.Size(75, 23)
        Me.btnDecreaseTilt.TabIndex = 1
        Me.btnDecreaseTilt.Text = "Decrease"
        Me.btnDecreaseTilt.UseVisualStyleBackColor = True
        '
        'lblTilt
        '
        Me.lblTilt.AutoSize = True
        Me.lblTilt.Location = New System.Drawing.Point(82, 20)
        Me.lblTilt.Name = "lblTilt"
        Me.lblTilt.Size = New System.Drawing.Size(13, 13)
        Me.lblTilt.TabIndex = 0
        Me.lblTilt.Text = "0"
        '
        'grp3DRotation
        '
        Me.grp3DRotation.Controls.Add(Me.btnIncreaseRotation)
        Me.grp3DRotation.Controls.Add(Me.btnDecreaseRotation)
        Me.grp3DRotation.Controls.Add(Me.lbl3DRotation)
        Me.grp3DRotation.Location = New System.Drawing.Point(119, 9)
        Me.grp3DRotation.Name = "grp3DRotation"
        Me.grp3DRotation.Size = New System.Drawing.Size(191, 45)
        Me.grp3DRotation.TabIndex = 2
        Me.grp3DRotation.TabStop = False
        Me.grp3DRotation.Text = "Rotation"
        '
        'btnIncreaseRotation
        '
        Me.btnIncreaseRotation.Location = New System.Drawing.Point(113, 14)
        Me.btnIncreaseRotation.Name = "btnIncreaseRotation"
        Me.btnIncreaseRotation.Size = New System.Drawing.Size(75, 23)
        Me.btnIncreaseRotation.TabIndex = 2
        Me.btnIncreaseRotation.Text = "Increase"
        Me.btnIncreaseRotation.UseVisualStyleBackColor = True
        '
        'btnDecreaseRotation
        '
        Me.btnDecreaseRotation.Location = New System.Drawing.Point(6, 14)
        Me.btnDecreaseRotation.Name = "btnDecreaseRotation"
        Me.btnDecreaseRotation.Size = New System.Drawing.Size(75, 23)
        Me.btnDecreaseRotation.TabIndex = 1
        Me.btnDecreaseRotation.Text = "Decrease"
        Me.btnDecreaseRotation.UseVisualStyleBackColor = True
        '
        'lbl3DRotation
        '
        Me.lbl3DRotation.AutoSize = True
        Me.lbl3DRotation.Location = New System.Drawing.Point(82, 20)
        Me.lbl3DRotation.Name = "lbl3DRotation"
        Me.lbl3DRotation.Size = New System.Drawing.Size(13, 13)
        Me.lbl3DRotation.TabIndex = 0
        Me.lbl3DRotation.Text = "0"
        '
        'chk3DEnabled
        '
        Me.chk3DEnabled.AutoSize = True
        Me.chk3DEnabled.Location = New System.Drawing.Point(7, 19)
        Me.chk3DEnabled.Name = "chk3DEnabled"
        Me.chk3DEnabled.Size = New System.Drawing.Size(82, 17)
        Me.chk3DEnabled.TabIndex = 1
        Me.chk3DEnabled.Text = "3D Enabled"
        Me.chk3DEnabled.UseVisualStyleBackColor = True
        '
        'grpPalette
        '
        Me.grpPalette.Controls.Add(Me.btnLegendColour)
        Me.grpPalette.Controls.Add(Me.btnChartTextColour)
        Me.grpPalette.Controls.Add(Me.btnLegendBGColour)
        Me.grpPalette.Controls.Add(Me.btnLegendBorderColour)
        Me.grpPalette.Controls.Add(Me.btnOuterBGColour)
        Me.grpPalette.Controls.Add(Me.chkLegendBorder)
        Me.grpPalette.Controls.Add(Me.btnAreaBorderColour)
        Me.grpPalette.Controls.Add(Me.chkShowBorder)
        Me.grpPalette.Controls.Add(Me.btnSetBackgroundColour)
        Me.grpPalette.Controls.Add(Me.cmbPalette)
        Me.grpPalette.Location = New System.Drawing.Point(8, 6)
        Me.grpPalette.Name = "grpPalette"
        Me.grpPalette.Size = New System.Drawing.Size(316, 168)
        Me.grpPalette.TabIndex = 0
        Me.grpPalette.TabStop = False
        Me.grpPalette.Text = "Colours, fonts and Backgrounds"
        '
        'btnLegendColour
        '
        Me.btnLegendColour.Location = New System.Drawing.Point(134, 134)
        Me.btnLegendColour.Name = "btnLegendColour"
        Me.btnLegendColour.Size = New System.Drawing.Size(121, 23)
        Me.btnLegendColour.TabIndex = 12
        Me.btnLegendColour.Text = "Legend Text Colour"
        Me.btnLegendColour.UseVisualStyleBackColor = True
        '
        'btnChartTextColour
        '
        Me.btnChartTextColour.Location = New System.Drawing.Point(7, 134)
        Me.btnChartTextColour.Name = "btnChartTextColour"
        Me.btnChartTextColour.Size = New System.Drawing.Size(121, 23)
        Me.btnChartTextColour.TabIndex = 11
        Me.btnChartTextColour.Text = "Chart Text Colour"
        Me.btnChartTextColour.UseVisualStyleBackColor = True
        '
        'btnLegendBGColour
        '
        Me.btnLegendBGColour.Location = New System.Drawing.Point(134, 76)
        Me.btnLegendBGColour.Name = "btnLegendBGColour"
        Me.btnLegendBGColour.Size = New System.Drawing.Size(121, 23)
        Me.btnLegendBGColour.TabIndex = 10
        Me.btnLegendBGColour.Text = "Legend BG Colour"
        Me.btnLegendBGColour.UseVisualStyleBackColor = True
        '
        'btnLegendBorderColour
        '
        Me.btnLegendBorderColour.Location = New System.Drawing.Point(134, 105)
        Me.btnLegendBorderColour.Name = "btnLegendBorderColour"
        Me.btnLegendBorderColour.Size = New System.Drawing.Size(121, 23)
        Me.btnLegendBorderColour.TabIndex = 9
        Me.btnLegendBorderColour.Text = "Legend Border Colour"
        Me.btnLegendBorderColour.UseVisualStyleBackColor = True
        '
        'btnOuterBGColour
        '
        Me.btnOuterBGColour.Location = New System.Drawing.Point(7, 105)
        Me.btnOuterBGColour.Name = "btnOuterBGColour"
        Me.btnOuterBGColour.Size = New System.Drawing.Size(121, 23)
        Me.btnOuterBGColour.TabIndex = 8
        Me.btnOuterBGColour.Text = "Outside BG Colour"
        Me.btnOuterBGColour.UseVisualStyleBackColor = True
        '
        'chkLegendBorder
        '
        Me.chkLegendBorder.AutoSize = True
        Me.chkLegendBorder.Location = New System.Drawing.Point(134, 47)
        Me.chkLegendBorder.Name = "chkLegendBorder"
        Me.chkLegendBorder.Size = New System.Drawing.Size(121, 17)
        Me.chkLegendBorder.TabIndex = 6
        Me.chkLegendBorder.Text = "Show legend border"
        Me.chkLegendBorder.UseVisualStyleBackColor = True
        '
        'btnAreaBorderColour
        '
        Me.btnAreaBorderColour.Location = New System.Drawing.Point(7, 76)
        Me.btnAreaBorderColour.Name = "btnAreaBorderColour"
        Me.btnAreaBorderColour.Size = New System.Drawing.Size(121, 23)
        Me.btnAreaBorderColour.TabIndex = 5
        Me.btnAreaBorderColour.Text = "Inner Border Colour"
        Me.btnAreaBorderColour.UseVisualStyleBackColor = True
        '
        'chkShowBorder
        '
        Me.chkShowBorder.AutoSize = True
        Me.chkShowBorder.Location = New System.Drawing.Point(134, 24)
        Me.chkShowBorder.Name = "chkShowBorder"
        Me.chkShowBorder.Size = New System.Drawing.Size(113, 17)
        Me.chkShowBorder.TabIndex = 4
        Me.chkShowBorder.Text = "Show inner Border"
        Me.chkShowBorder.UseVisualStyleBackColor = True
        '
        'btnSetBackgroundColour
        '
        Me.btnSetBackgroundColour.Location = New System.Drawing.Point(7, 47)
        Me.btnSetBackgroundColour.Name = "btnSetBackgroundColour"
        Me.btnSetBackgroundColour.Size = New System.Drawing.Size(121, 23)
        Me.btnSetBackgroundColour.TabIndex = 2
        Me.btnSetBackgroundColour.Text = "Chart BG Colour"
        Me.btnSetBackgroundColour.UseVisualStyleBackColor = True
        '
        'cmbPalette
        '
        Me.cmbPalette.FormattingEnabled = True
        Me.cmbPalette.Items.AddRange(New Object() {"Berry", "Bright", "Bright Pastel", "Chocolate", "Earth Tones", "Excel", "Fire", "Gray-scale", "Light", "Pastel", "Sea Green", "Semi-Transparent"})
        Me.cmbPalette.Location = New System.Drawing.Point(7, 20)
        Me.cmbPalette.Name = "cmbPalette"
        Me.cmbPalette.Size = New System.Drawing.Size(121, 21)
        Me.cmbPalette.TabIndex = 0
        Me.cmbPalette.Text = "Bright Pastel"
        '
        'pnlChart
        '
        Me.pnlChart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlChart.Controls.Add(Me.chtMain)
        Me.pnlChart.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlChart.Location = New System.Drawing.Point(0, 0)
        Me.pnlChart.Name = "pnlChart"
        Me.pnlChart.Size = New System.Drawing.Size(417, 705)
        Me.pnlChart.TabIndex = 2
        '
        'chtMain
        '
        ChartArea12.Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.Realistic
        ChartArea12.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Solid
        ChartArea12.Name = "ChartArea1"
        Me.chtMain.ChartAreas.Add(ChartArea12)
        Me.chtMain.Dock = System.Windows.Forms.DockStyle.Fill
        Legend12.BorderColor = System.Drawing.Color.Black
        Legend12.BorderDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Legend12.Name = "Default"
        Legend12.Title = "Default"
        Me.chtMain.Legends.Add(Legend12)
        Me.chtMain.Location = New System.Drawing.Point(0, 0)
        Me.chtMain.Name = "chtMain"
        Series12.ChartArea = "ChartArea1"
        Series12.Legend = "Default"
        Series12.Name = "Series1"
        Me.chtMain.Series.Add(Series12)
        Me.chtMain.Size = New System.Drawing.Size(415, 703)
        Me.chtMain.SuppressExceptions = True
        Me.chtMain.TabIndex = 0
        '
        'CanIUseTheChartsInAnotherProgramToolStripMenuItem
        '
        Me.CanIUseTheChartsInAnotherProgramToolStripMenuItem.Name = "CanIUseTheChartsInAnotherProgramToolStripMenuItem"
        Me.CanIUseTheChartsInAnotherProgramToolStripMenuItem.Size = New System.Drawing.Size(296, 22)
        Me.CanIUseTheChartsInAnotherProgramToolStripMenuItem.Text = "Can I use the charts in another program?"
        '
        'ChartForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(759, 730)
        Me.Controls.Add(Me.spcContent)
        Me.Controls.Add(Me.tstMain)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "ChartForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MelmeNix Chart Creator"
        Me.tstMain.ResumeLayout(False)
        Me.tstMain.PerformLayout()
        Me.spcContent.Panel1.ResumeLayout(False)
        Me.spcContent.Panel2.ResumeLayout(False)
        CType(Me.spcContent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.spcContent.ResumeLayout(False)
        Me.tbcManagement.ResumeLayout(False)
        Me.tpData.ResumeLayout(False)
        Me.grpAddData.ResumeLayout(False)
        Me.grpAddData.PerformLayout()
        Me.grpPoints.ResumeLayout(False)
        Me.tpLabelsLegends.ResumeLayout(False)
        Me.grpLegends.ResumeLayout(False)
        Me.grpLabels.ResumeLayout(False)
        Me.grpLabels.PerformLayout()
        Me.tpChartFX.ResumeLayout(False)
        Me.grp3DOptions.ResumeLayout(False)
        Me.grp3DOptions.PerformLayout()
        Me.grpPerspective.ResumeLayout(False)
        Me.grpPerspective.PerformLayout()
        Me.grpIncline.ResumeLayout(False)
        Me.grpIncline.PerformLayout()
        Me.grp3DRotation.ResumeLayout(False)
        Me.grp3DRotation.PerformLayout()
        Me.grpPalette.ResumeLayout(False)
        Me.grpPalette.PerformLayout()
        Me.pnlChart.ResumeLayout(False)
        CType(Me.chtMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tstMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnLoadChart As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnSaveChart As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents SaveAsChartFilecxchtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToImageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cmbChartTypes As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents spcContent As System.Windows.Forms.SplitContainer
    Friend WithEvents tbcManagement As System.Windows.Forms.TabControl
    Friend WithEvents tpData As System.Windows.Forms.TabPage
    Friend WithEvents grpAddData As System.Windows.Forms.GroupBox
    Friend WithEvents grpPoints As System.Windows.Forms.GroupBox
    Friend WithEvents btnDuplicate As System.Windows.Forms.Button
    Friend WithEvents btnDeleteAtPoint As System.Windows.Forms.Button
    Friend WithEvents cmbPointRemove As System.Windows.Forms.ComboBox
    Friend WithEvents btnRenameSeries As System.Windows.Forms.Button
    Friend WithEvents btnClearData As System.Windows.Forms.Button
    Friend WithEvents btnRemoveSeries As System.Windows.Forms.Button
    Friend WithEvents lblSeries As System.Windows.Forms.Label
    Friend WithEvents cmbSeriesList As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddData As System.Windows.Forms.Button
    Friend WithEvents btnAddSeries As System.Windows.Forms.Button
    Friend WithEvents tpLabelsLegends As System.Windows.Forms.TabPage
    Friend WithEvents grpLegends As System.Windows.Forms.GroupBox
    Friend WithEvents grpLabels As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPointsX As System.Windows.Forms.ComboBox
    Friend WithEvents lblPointX As System.Windows.Forms.Label
    Friend WithEvents btnSetX As System.Windows.Forms.Button
    Friend WithEvents btnTitleY As System.Windows.Forms.Button
    Friend WithEvents btnTitleX As System.Windows.Forms.Button
    Friend WithEvents pnlChart As System.Windows.Forms.Panel
    Friend WithEvents chtMain As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents btnSetLegend As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btnHelp As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RenamingPointsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WhyDidMySeriesNameChangeToPointToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HowDoIExportToTheRichTextEditorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents tpChartFX As System.Windows.Forms.TabPage
    Friend WithEvents grpPalette As System.Windows.Forms.GroupBox
    Friend WithEvents cmbPalette As System.Windows.Forms.ComboBox
    Friend WithEvents chk3DEnabled As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetSeriesColour As System.Windows.Forms.Button
    Friend WithEvents btnSetPointColour As System.Windows.Forms.Button
    Friend WithEvents chkShowCount As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddtoPoint As System.Windows.Forms.Button
    Friend WithEvents btnSetBackgroundColour As System.Windows.Forms.Button
    Friend WithEvents chkShowBorder As System.Windows.Forms.CheckBox
    Friend WithEvents ExportToRTEToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btnAreaBorderColour As System.Windows.Forms.Button
    Friend WithEvents chkLegendBorder As System.Windows.Forms.CheckBox
    Friend WithEvents btnOuterBGColour As System.Windows.Forms.Button
    Friend WithEvents btnLegendBorderColour As System.Windows.Forms.Button
    Friend WithEvents btnLegendBGColour As System.Windows.Forms.Button
    Friend WithEvents grp3DOptions As System.Windows.Forms.GroupBox
    Friend WithEvents lblChartType As System.Windows.Forms.ToolStripLabel
    Friend WithEvents grp3DRotation As System.Windows.Forms.GroupBox
    Friend WithEvents lbl3DRotation As System.Windows.Forms.Label
    Friend WithEvents btnIncreaseRotation As System.Windows.Forms.Button
    Friend WithEvents btnDecreaseRotation As System.Windows.Forms.Button
    Friend WithEvents grpIncline As System.Windows.Forms.GroupBox
    Friend WithEvents btnIncreaseTilt As System.Windows.Forms.Button
    Friend WithEvents btnDecreaseTilt As System.Windows.Forms.Button
    Friend WithEvents lblTilt As System.Windows.Forms.Label
    Friend WithEvents chkInvertWall As System.Windows.Forms.CheckBox
    Friend WithEvents chkGroupData As System.Windows.Forms.CheckBox
    Friend WithEvents grpPerspective As System.Windows.Forms.GroupBox
    Friend WithEvents btnIncreasePerspective As System.Windows.Forms.Button
    Friend WithEvents btnDecreasePerspective As System.Windows.Forms.Button
    Friend WithEvents lblPerspective As System.Windows.Forms.Label
    Friend WithEvents chkRealisticLighting As System.Windows.Forms.CheckBox
    Friend WithEvents btnChartTextColour As System.Windows.Forms.Button
    Friend WithEvents btnLegendColour As System.Windows.Forms.Button
    Friend WithEvents CanIUseTheChartsInAnotherProgramToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
