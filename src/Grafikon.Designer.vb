<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Grafikon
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
    Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
    Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
    Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
    Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
    Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
    Me.ComboBox1 = New System.Windows.Forms.ComboBox()
    Me.RadioButton1 = New System.Windows.Forms.RadioButton()
    Me.RadioButton2 = New System.Windows.Forms.RadioButton()
    Me.RadioButton3 = New System.Windows.Forms.RadioButton()
    CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.SuspendLayout()
    '
    'Chart1
    '
    ChartArea3.AxisX.Title = "Dátum"
    ChartArea3.AxisY.Title = "Összeg"
    ChartArea3.Name = "ChartArea1"
    Me.Chart1.ChartAreas.Add(ChartArea3)
    Legend3.Name = "Legend1"
    Me.Chart1.Legends.Add(Legend3)
    Me.Chart1.Location = New System.Drawing.Point(12, 39)
    Me.Chart1.Name = "Chart1"
    Series3.ChartArea = "ChartArea1"
    Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Spline
    Series3.Legend = "Legend1"
    Series3.Name = "Series1"
    Me.Chart1.Series.Add(Series3)
    Me.Chart1.Size = New System.Drawing.Size(901, 462)
    Me.Chart1.TabIndex = 2
    Me.Chart1.Text = "Chart1"
    Title3.Name = "Title1"
    Me.Chart1.Titles.Add(Title3)
    '
    'ComboBox1
    '
    Me.ComboBox1.FormattingEnabled = True
    Me.ComboBox1.Location = New System.Drawing.Point(12, 12)
    Me.ComboBox1.Name = "ComboBox1"
    Me.ComboBox1.Size = New System.Drawing.Size(134, 21)
    Me.ComboBox1.TabIndex = 3
    '
    'RadioButton1
    '
    Me.RadioButton1.AutoSize = True
    Me.RadioButton1.Checked = True
    Me.RadioButton1.Location = New System.Drawing.Point(213, 13)
    Me.RadioButton1.Name = "RadioButton1"
    Me.RadioButton1.Size = New System.Drawing.Size(87, 17)
    Me.RadioButton1.TabIndex = 5
    Me.RadioButton1.TabStop = True
    Me.RadioButton1.Text = "Üzemanyag1"
    Me.RadioButton1.UseVisualStyleBackColor = True
    '
    'RadioButton2
    '
    Me.RadioButton2.AutoSize = True
    Me.RadioButton2.Location = New System.Drawing.Point(513, 13)
    Me.RadioButton2.Name = "RadioButton2"
    Me.RadioButton2.Size = New System.Drawing.Size(61, 17)
    Me.RadioButton2.TabIndex = 6
    Me.RadioButton2.Text = "Szervíz"
    Me.RadioButton2.UseVisualStyleBackColor = True
    '
    'RadioButton3
    '
    Me.RadioButton3.AutoSize = True
    Me.RadioButton3.Location = New System.Drawing.Point(363, 13)
    Me.RadioButton3.Name = "RadioButton3"
    Me.RadioButton3.Size = New System.Drawing.Size(87, 17)
    Me.RadioButton3.TabIndex = 7
    Me.RadioButton3.TabStop = True
    Me.RadioButton3.Text = "Üzemanyag2"
    Me.RadioButton3.UseVisualStyleBackColor = True
    '
    'Grafikon
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(925, 513)
    Me.Controls.Add(Me.RadioButton3)
    Me.Controls.Add(Me.RadioButton2)
    Me.Controls.Add(Me.RadioButton1)
    Me.Controls.Add(Me.ComboBox1)
    Me.Controls.Add(Me.Chart1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
    Me.MaximumSize = New System.Drawing.Size(931, 537)
    Me.Name = "Grafikon"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Grafikon"
    CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents Chart1 As System.Windows.Forms.DataVisualization.Charting.Chart
  Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
  Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
  Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
End Class
