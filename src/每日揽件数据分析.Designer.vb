<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class 每日揽件数据分析
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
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

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series12 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series13 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series14 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series15 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series16 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series17 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series18 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series19 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series29 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series30 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series32 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series33 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series34 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series35 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series36 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series37 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series38 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(每日揽件数据分析))
        Me.BackgroundWorker3 = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.BackgroundWorker2 = New System.ComponentModel.BackgroundWorker()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.MyProgress1 = New teldalin.MyProgress()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BackgroundWorker3
        '
        '
        'BackgroundWorker1
        '
        '
        'Chart3
        '
        ChartArea3.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 7
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(23569).ToString() & Global.Microsoft.VisualBasic.ChrW(24247).ToString() & Global.Microsoft.VisualBasic.ChrW(27425).ToString(), 7.0!)
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea3.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Me.Chart3.Dock = System.Windows.Forms.DockStyle.Fill
        Legend3.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Chart3.Legends.Add(Legend3)
        Me.Chart3.Location = New System.Drawing.Point(0, 0)
        Me.Chart3.Name = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(37677).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        Series3.BorderWidth = 3
        Series3.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.IsValueShownAsLabel = True
        Series3.Label = Global.Microsoft.VisualBasic.ChrW(22855).ToString() & Global.Microsoft.VisualBasic.ChrW(25289).ToString() & Global.Microsoft.VisualBasic.ChrW(27573).ToString()
        Series3.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series3.Name = Global.Microsoft.VisualBasic.ChrW(22855).ToString() & Global.Microsoft.VisualBasic.ChrW(25289).ToString() & Global.Microsoft.VisualBasic.ChrW(27573).ToString()
        Series4.BorderWidth = 3
        Series4.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.IsValueShownAsLabel = True
        Series4.Label = Global.Microsoft.VisualBasic.ChrW(31354).ToString() & Global.Microsoft.VisualBasic.ChrW(20307).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString()
        Series4.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series4.Name = Global.Microsoft.VisualBasic.ChrW(31354).ToString() & Global.Microsoft.VisualBasic.ChrW(20307).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString()
        Series5.BorderWidth = 3
        Series5.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.IsValueShownAsLabel = True
        Series5.Label = Global.Microsoft.VisualBasic.ChrW(24191).ToString() & Global.Microsoft.VisualBasic.ChrW(32423).ToString()
        Series5.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series5.Name = Global.Microsoft.VisualBasic.ChrW(24191).ToString() & Global.Microsoft.VisualBasic.ChrW(32423).ToString()
        Series6.BorderWidth = 3
        Series6.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.IsValueShownAsLabel = True
        Series6.Label = Global.Microsoft.VisualBasic.ChrW(28268).ToString() & Global.Microsoft.VisualBasic.ChrW(29421).ToString() & Global.Microsoft.VisualBasic.ChrW(37096).ToString()
        Series6.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series6.Name = Global.Microsoft.VisualBasic.ChrW(28268).ToString() & Global.Microsoft.VisualBasic.ChrW(29421).ToString() & Global.Microsoft.VisualBasic.ChrW(37096).ToString()
        Series7.BorderWidth = 3
        Series7.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.IsValueShownAsLabel = True
        Series7.Label = Global.Microsoft.VisualBasic.ChrW(21271).ToString() & Global.Microsoft.VisualBasic.ChrW(26497).ToString() & Global.Microsoft.VisualBasic.ChrW(33349).ToString()
        Series7.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series7.Name = Global.Microsoft.VisualBasic.ChrW(21271).ToString() & Global.Microsoft.VisualBasic.ChrW(26497).ToString() & Global.Microsoft.VisualBasic.ChrW(33349).ToString()
        Series8.BorderWidth = 3
        Series8.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.IsValueShownAsLabel = True
        Series8.Label = Global.Microsoft.VisualBasic.ChrW(30707).ToString() & Global.Microsoft.VisualBasic.ChrW(24029).ToString()
        Series8.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series8.Name = Global.Microsoft.VisualBasic.ChrW(30707).ToString() & Global.Microsoft.VisualBasic.ChrW(24029).ToString()
        Series10.BorderWidth = 3
        Series10.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.IsValueShownAsLabel = True
        Series10.Label = Global.Microsoft.VisualBasic.ChrW(38634).ToString() & Global.Microsoft.VisualBasic.ChrW(23665).ToString() & Global.Microsoft.VisualBasic.ChrW(33349).ToString()
        Series10.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series10.Name = Global.Microsoft.VisualBasic.ChrW(38634).ToString() & Global.Microsoft.VisualBasic.ChrW(23665).ToString() & Global.Microsoft.VisualBasic.ChrW(33349).ToString()
        Series12.BorderWidth = 3
        Series12.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series12.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series12.IsValueShownAsLabel = True
        Series12.Label = Global.Microsoft.VisualBasic.ChrW(27827).ToString() & Global.Microsoft.VisualBasic.ChrW(21335).ToString()
        Series12.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series12.Name = Global.Microsoft.VisualBasic.ChrW(27827).ToString() & Global.Microsoft.VisualBasic.ChrW(21335).ToString()
        Series13.BorderWidth = 3
        Series13.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series13.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series13.IsValueShownAsLabel = True
        Series13.Label = Global.Microsoft.VisualBasic.ChrW(27827).ToString() & Global.Microsoft.VisualBasic.ChrW(21271).ToString()
        Series13.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series13.Name = Global.Microsoft.VisualBasic.ChrW(27827).ToString() & Global.Microsoft.VisualBasic.ChrW(21271).ToString()
        Series14.BorderWidth = 3
        Series14.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series14.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series14.IsValueShownAsLabel = True
        Series14.Label = Global.Microsoft.VisualBasic.ChrW(27827).ToString() & Global.Microsoft.VisualBasic.ChrW(28874).ToString()
        Series14.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series14.Name = Global.Microsoft.VisualBasic.ChrW(27827).ToString() & Global.Microsoft.VisualBasic.ChrW(28874).ToString()
        Series15.BorderWidth = 3
        Series15.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series15.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series15.IsValueShownAsLabel = True
        Series15.Label = Global.Microsoft.VisualBasic.ChrW(26032).ToString() & Global.Microsoft.VisualBasic.ChrW(30097).ToString()
        Series15.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series15.Name = Global.Microsoft.VisualBasic.ChrW(26032).ToString() & Global.Microsoft.VisualBasic.ChrW(30097).ToString()
        Series16.BorderWidth = 3
        Series16.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series16.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series16.IsValueShownAsLabel = True
        Series16.Label = Global.Microsoft.VisualBasic.ChrW(20809).ToString() & Global.Microsoft.VisualBasic.ChrW(21270).ToString()
        Series16.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series16.Name = Global.Microsoft.VisualBasic.ChrW(20809).ToString() & Global.Microsoft.VisualBasic.ChrW(21270).ToString()
        Series17.BorderWidth = 3
        Series17.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series17.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series17.IsValueShownAsLabel = True
        Series17.Label = Global.Microsoft.VisualBasic.ChrW(26292).ToString() & Global.Microsoft.VisualBasic.ChrW(20809).ToString()
        Series17.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series17.Name = Global.Microsoft.VisualBasic.ChrW(26292).ToString() & Global.Microsoft.VisualBasic.ChrW(20809).ToString()
        Series18.BorderWidth = 3
        Series18.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series18.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series18.IsValueShownAsLabel = True
        Series18.Label = Global.Microsoft.VisualBasic.ChrW(25439).ToString() & Global.Microsoft.VisualBasic.ChrW(20260).ToString() & Global.Microsoft.VisualBasic.ChrW(31532).ToString() & Global.Microsoft.VisualBasic.ChrW(19977).ToString() & Global.Microsoft.VisualBasic.ChrW(26041).ToString()
        Series18.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series18.Name = Global.Microsoft.VisualBasic.ChrW(25439).ToString() & Global.Microsoft.VisualBasic.ChrW(20260).ToString() & Global.Microsoft.VisualBasic.ChrW(31532).ToString() & Global.Microsoft.VisualBasic.ChrW(19977).ToString() & Global.Microsoft.VisualBasic.ChrW(26041).ToString()
        Series19.BorderWidth = 3
        Series19.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series19.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series19.IsValueShownAsLabel = True
        Series19.Label = Global.Microsoft.VisualBasic.ChrW(25289).ToString() & Global.Microsoft.VisualBasic.ChrW(22823).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(23433).ToString() & Global.Microsoft.VisualBasic.ChrW(36328).ToString() & Global.Microsoft.VisualBasic.ChrW(21338).ToString()
        Series19.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series19.Name = Global.Microsoft.VisualBasic.ChrW(25289).ToString() & Global.Microsoft.VisualBasic.ChrW(22823).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(23433).ToString() & Global.Microsoft.VisualBasic.ChrW(36328).ToString() & Global.Microsoft.VisualBasic.ChrW(21338).ToString()
        Series20.BorderWidth = 3
        Series20.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series20.IsValueShownAsLabel = True
        Series20.Label = Global.Microsoft.VisualBasic.ChrW(26032).ToString() & Global.Microsoft.VisualBasic.ChrW(37117).ToString() & Global.Microsoft.VisualBasic.ChrW(24029).ToString()
        Series20.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series20.Name = Global.Microsoft.VisualBasic.ChrW(26032).ToString() & Global.Microsoft.VisualBasic.ChrW(37117).ToString() & Global.Microsoft.VisualBasic.ChrW(24029).ToString()
        Series21.BorderWidth = 3
        Series21.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series21.IsValueShownAsLabel = True
        Series21.Label = Global.Microsoft.VisualBasic.ChrW(38283).ToString() & Global.Microsoft.VisualBasic.ChrW(38289).ToString()
        Series21.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series21.Name = Global.Microsoft.VisualBasic.ChrW(38283).ToString() & Global.Microsoft.VisualBasic.ChrW(38289).ToString()
        Series22.BorderWidth = 3
        Series22.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series22.IsValueShownAsLabel = True
        Series22.Label = Global.Microsoft.VisualBasic.ChrW(27849).ToString() & Global.Microsoft.VisualBasic.ChrW(33778).ToString()
        Series22.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series22.Name = Global.Microsoft.VisualBasic.ChrW(27849).ToString() & Global.Microsoft.VisualBasic.ChrW(33778).ToString()
        Series23.BorderWidth = 3
        Series23.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series23.IsValueShownAsLabel = True
        Series23.Label = Global.Microsoft.VisualBasic.ChrW(29077).ToString() & Global.Microsoft.VisualBasic.ChrW(26064).ToString()
        Series23.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series23.Name = Global.Microsoft.VisualBasic.ChrW(29077).ToString() & Global.Microsoft.VisualBasic.ChrW(26064).ToString()
        Series24.BorderWidth = 3
        Series24.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series24.IsValueShownAsLabel = True
        Series24.Label = Global.Microsoft.VisualBasic.ChrW(37028).ToString() & Global.Microsoft.VisualBasic.ChrW(19471).ToString()
        Series24.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series24.Name = Global.Microsoft.VisualBasic.ChrW(37028).ToString() & Global.Microsoft.VisualBasic.ChrW(19471).ToString()
        Series25.BorderWidth = 3
        Series25.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series25.IsValueShownAsLabel = True
        Series25.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(39318).ToString()
        Series25.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series25.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(39318).ToString()
        Series26.BorderWidth = 3
        Series26.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series26.IsValueShownAsLabel = True
        Series26.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20108).ToString()
        Series26.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series26.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20108).ToString()
        Series27.BorderWidth = 3
        Series27.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series27.IsValueShownAsLabel = True
        Series27.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(19977).ToString()
        Series27.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series27.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(19977).ToString()
        Series28.BorderWidth = 3
        Series28.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series28.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series28.IsValueShownAsLabel = True
        Series28.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(22235).ToString()
        Series28.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series28.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(22235).ToString()
        Series29.BorderWidth = 3
        Series29.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series29.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series29.IsValueShownAsLabel = True
        Series29.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20116).ToString()
        Series29.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series29.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20116).ToString()
        Series30.BorderWidth = 3
        Series30.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series30.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series30.IsValueShownAsLabel = True
        Series30.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20845).ToString()
        Series30.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series30.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20845).ToString()
        Series32.BorderWidth = 3
        Series32.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series32.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series32.IsValueShownAsLabel = True
        Series32.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20843).ToString()
        Series32.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series32.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20843).ToString()
        Series33.BorderWidth = 3
        Series33.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series33.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series33.IsValueShownAsLabel = True
        Series33.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20061).ToString()
        Series33.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series33.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(20061).ToString()
        Series34.BorderWidth = 3
        Series34.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series34.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series34.IsValueShownAsLabel = True
        Series34.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(21313).ToString()
        Series34.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series34.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(21313).ToString()
        Series35.BorderWidth = 3
        Series35.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series35.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series35.IsValueShownAsLabel = True
        Series35.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(21313).ToString() & Global.Microsoft.VisualBasic.ChrW(19968).ToString()
        Series35.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series35.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(21313).ToString() & Global.Microsoft.VisualBasic.ChrW(19968).ToString()
        Series36.BorderWidth = 3
        Series36.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series36.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series36.IsValueShownAsLabel = True
        Series36.Label = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(21313).ToString() & Global.Microsoft.VisualBasic.ChrW(20108).ToString()
        Series36.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series36.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(21313).ToString() & Global.Microsoft.VisualBasic.ChrW(20108).ToString()
        Me.Chart3.Series.Add(Series3)
        Me.Chart3.Series.Add(Series4)
        Me.Chart3.Series.Add(Series5)
        Me.Chart3.Series.Add(Series6)
        Me.Chart3.Series.Add(Series7)
        Me.Chart3.Series.Add(Series8)
        Me.Chart3.Series.Add(Series10)
        Me.Chart3.Series.Add(Series12)
        Me.Chart3.Series.Add(Series13)
        Me.Chart3.Series.Add(Series14)
        Me.Chart3.Series.Add(Series15)
        Me.Chart3.Series.Add(Series16)
        Me.Chart3.Series.Add(Series17)
        Me.Chart3.Series.Add(Series18)
        Me.Chart3.Series.Add(Series19)
        Me.Chart3.Series.Add(Series20)
        Me.Chart3.Series.Add(Series21)
        Me.Chart3.Series.Add(Series22)
        Me.Chart3.Series.Add(Series23)
        Me.Chart3.Series.Add(Series24)
        Me.Chart3.Series.Add(Series25)
        Me.Chart3.Series.Add(Series26)
        Me.Chart3.Series.Add(Series27)
        Me.Chart3.Series.Add(Series28)
        Me.Chart3.Series.Add(Series29)
        Me.Chart3.Series.Add(Series30)
        Me.Chart3.Series.Add(Series32)
        Me.Chart3.Series.Add(Series33)
        Me.Chart3.Series.Add(Series34)
        Me.Chart3.Series.Add(Series35)
        Me.Chart3.Series.Add(Series36)
        Me.Chart3.Size = New System.Drawing.Size(946, 632)
        Me.Chart3.TabIndex = 71
        Me.Chart3.Text = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(37677).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        Me.Chart3.Visible = False
        '
        'Chart2
        '
        ChartArea5.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea5.AxisX.IsLabelAutoFit = False
        ChartArea5.AxisX.LabelAutoFitMaxFontSize = 7
        ChartArea5.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(23569).ToString() & Global.Microsoft.VisualBasic.ChrW(24247).ToString() & Global.Microsoft.VisualBasic.ChrW(27425).ToString(), 7.0!)
        ChartArea5.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea5.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Chart2.ChartAreas.Add(ChartArea5)
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend5.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Chart2.Legends.Add(Legend5)
        Me.Chart2.Location = New System.Drawing.Point(0, 0)
        Me.Chart2.Name = Global.Microsoft.VisualBasic.ChrW(24179).ToString() & Global.Microsoft.VisualBasic.ChrW(38754).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        Series37.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series37.IsValueShownAsLabel = True
        Series37.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series37.Name = "票数"
        Series38.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series38.IsValueShownAsLabel = True
        Series38.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series38.Name = "重量"
        Me.Chart2.Series.Add(Series37)
        Me.Chart2.Series.Add(Series38)
        Me.Chart2.Size = New System.Drawing.Size(946, 632)
        Me.Chart2.TabIndex = 70
        Me.Chart2.Text = Global.Microsoft.VisualBasic.ChrW(24179).ToString() & Global.Microsoft.VisualBasic.ChrW(38754).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        Me.Chart2.Visible = False
        '
        'Chart1
        '
        ChartArea4.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.LabelAutoFitMaxFontSize = 7
        ChartArea4.AxisX.MajorGrid.LineColor = System.Drawing.Color.LightGray
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font(Global.Microsoft.VisualBasic.ChrW(23569).ToString() & Global.Microsoft.VisualBasic.ChrW(24247).ToString() & Global.Microsoft.VisualBasic.ChrW(27425).ToString(), 7.0!)
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.Gainsboro
        ChartArea4.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Chart1.ChartAreas.Add(ChartArea4)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend4.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Chart1.Legends.Add(Legend4)
        Me.Chart1.Location = New System.Drawing.Point(0, 0)
        Me.Chart1.Name = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25569).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(26399).ToString()
        Series1.ChartArea = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series1.IsValueShownAsLabel = True
        Series1.Legend = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Series1.Name = "数据"
        Me.Chart1.Series.Add(Series1)
        Me.Chart1.Size = New System.Drawing.Size(946, 632)
        Me.Chart1.TabIndex = 68
        Me.Chart1.Text = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25569).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(26399).ToString()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.MyProgress1)
        Me.Panel2.Controls.Add(Me.Chart3)
        Me.Panel2.Controls.Add(Me.Chart2)
        Me.Panel2.Controls.Add(Me.Chart1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(163, 0)
        Me.Panel2.Name = Global.Microsoft.VisualBasic.ChrW(20013).ToString() & Global.Microsoft.VisualBasic.ChrW(24515).ToString()
        Me.Panel2.Size = New System.Drawing.Size(948, 634)
        Me.Panel2.TabIndex = 4
        '
        'BackgroundWorker2
        '
        '
        'Panel1
        '
        Me.Panel1.BackgroundImage = Global.teldalin.My.Resources.Resources._1
        Me.Panel1.Controls.Add(Me.Button4)
        Me.Panel1.Controls.Add(Me.Button3)
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.DateTimePicker2)
        Me.Panel1.Controls.Add(Me.DateTimePicker1)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = Global.Microsoft.VisualBasic.ChrW(24038).ToString() & Global.Microsoft.VisualBasic.ChrW(24067).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        Me.Panel1.Size = New System.Drawing.Size(163, 634)
        Me.Panel1.TabIndex = 3
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.ForeColor = System.Drawing.Color.White
        Me.Button4.Location = New System.Drawing.Point(15, 244)
        Me.Button4.Name = Global.Microsoft.VisualBasic.ChrW(24179).ToString() & Global.Microsoft.VisualBasic.ChrW(38754).ToString() & Global.Microsoft.VisualBasic.ChrW(19968).ToString()
        Me.Button4.Size = New System.Drawing.Size(129, 27)
        Me.Button4.TabIndex = 117
        Me.Button4.Text = Global.Microsoft.VisualBasic.ChrW(38634).ToString() & Global.Microsoft.VisualBasic.ChrW(23665).ToString() & Global.Microsoft.VisualBasic.ChrW(33349).ToString()
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.ForeColor = System.Drawing.Color.White
        Me.Button3.Location = New System.Drawing.Point(15, 200)
        Me.Button3.Name = Global.Microsoft.VisualBasic.ChrW(20284).ToString() & Global.Microsoft.VisualBasic.ChrW(24180).ToString()
        Me.Button3.Size = New System.Drawing.Size(129, 27)
        Me.Button3.TabIndex = 117
        Me.Button3.Text = Global.Microsoft.VisualBasic.ChrW(21313).ToString() & Global.Microsoft.VisualBasic.ChrW(19968).ToString() & Global.Microsoft.VisualBasic.ChrW(26376).ToString() & Global.Microsoft.VisualBasic.ChrW(20221).ToString()
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.ForeColor = System.Drawing.Color.White
        Me.Button2.Location = New System.Drawing.Point(15, 156)
        Me.Button2.Name = Global.Microsoft.VisualBasic.ChrW(33457).ToString() & Global.Microsoft.VisualBasic.ChrW(26376).ToString()
        Me.Button2.Size = New System.Drawing.Size(129, 27)
        Me.Button2.TabIndex = 117
        Me.Button2.Text = Global.Microsoft.VisualBasic.ChrW(37096).ToString() & Global.Microsoft.VisualBasic.ChrW(38376).ToString() & Global.Microsoft.VisualBasic.ChrW(20221).ToString()
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(144, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.ForeColor = System.Drawing.Color.White
        Me.Button1.Location = New System.Drawing.Point(14, 114)
        Me.Button1.Name = Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(26399).ToString()
        Me.Button1.Size = New System.Drawing.Size(129, 27)
        Me.Button1.TabIndex = 117
        Me.Button1.Text = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25569).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString()
        Me.Button1.UseVisualStyleBackColor = False
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Location = New System.Drawing.Point(11, 75)
        Me.DateTimePicker2.Name = Global.Microsoft.VisualBasic.ChrW(32467).ToString() & Global.Microsoft.VisualBasic.ChrW(26463).ToString()
        Me.DateTimePicker2.Size = New System.Drawing.Size(133, 21)
        Me.DateTimePicker2.TabIndex = 115
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(11, 30)
        Me.DateTimePicker1.Name = Global.Microsoft.VisualBasic.ChrW(24320).ToString() & Global.Microsoft.VisualBasic.ChrW(22987).ToString()
        Me.DateTimePicker1.Size = New System.Drawing.Size(133, 21)
        Me.DateTimePicker1.TabIndex = 116
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(66, 57)
        Me.Label2.Name = Global.Microsoft.VisualBasic.ChrW(33267).ToString() & Global.Microsoft.VisualBasic.ChrW(21151).ToString()
        Me.Label2.Size = New System.Drawing.Size(17, 12)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = Global.Microsoft.VisualBasic.ChrW(33267).ToString()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(59, 8)
        Me.Label1.Name = Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString()
        Me.Label1.Size = New System.Drawing.Size(29, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString()
        '
        'MyProgress1
        '
        Me.MyProgress1.BackgroundImage = CType(resources.GetObject(Global.Microsoft.VisualBasic.ChrW(21442).ToString() & Global.Microsoft.VisualBasic.ChrW(22270).ToString()), System.Drawing.Image)
        Me.MyProgress1.Location = New System.Drawing.Point(252, 231)
        Me.MyProgress1.Name = Global.Microsoft.VisualBasic.ChrW(32769).ToString() & Global.Microsoft.VisualBasic.ChrW(20154).ToString() & Global.Microsoft.VisualBasic.ChrW(21161).ToString() & Global.Microsoft.VisualBasic.ChrW(29702).ToString()
        Me.MyProgress1.SetLeiXing = CType(0, Long)
        Me.MyProgress1.SetName = Global.Microsoft.VisualBasic.ChrW(22788).ToString() & Global.Microsoft.VisualBasic.ChrW(29702).ToString()
        Me.MyProgress1.SetNeiRong = Nothing
        Me.MyProgress1.Size = New System.Drawing.Size(380, 120)
        Me.MyProgress1.TabIndex = 72
        Me.MyProgress1.Visible = False
        '
        '每日揽件数据分析
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1111, 634)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25569).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        Me.Text = Global.Microsoft.VisualBasic.ChrW(27599).ToString() & Global.Microsoft.VisualBasic.ChrW(26085).ToString() & Global.Microsoft.VisualBasic.ChrW(25569).ToString() & Global.Microsoft.VisualBasic.ChrW(20214).ToString() & Global.Microsoft.VisualBasic.ChrW(25968).ToString() & Global.Microsoft.VisualBasic.ChrW(25454).ToString() & Global.Microsoft.VisualBasic.ChrW(20998).ToString() & Global.Microsoft.VisualBasic.ChrW(26512).ToString()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundWorker3 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Chart3 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart2 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents BackgroundWorker2 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MyProgress1 As teldalin.MyProgress
End Class
