<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AnalogCal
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

    '注意:  以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AnalogCal))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.comChannel = New System.Windows.Forms.ComboBox()
        Me.numFAnalogZero = New System.Windows.Forms.NumericUpDown()
        Me.numFAnalogFull = New System.Windows.Forms.NumericUpDown()
        Me.numFStrokeZero = New System.Windows.Forms.NumericUpDown()
        Me.numFStrokeFull = New System.Windows.Forms.NumericUpDown()
        Me.numUAnalogZero = New System.Windows.Forms.NumericUpDown()
        Me.numUAnalogFull = New System.Windows.Forms.NumericUpDown()
        Me.numUStrokeZero = New System.Windows.Forms.NumericUpDown()
        Me.numUStrokeFull = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.comOutputType = New System.Windows.Forms.ComboBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAnalogCal = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.numAnalogFull = New System.Windows.Forms.NumericUpDown()
        Me.numAnalogZero = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFAnalogZero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFAnalogFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFStrokeZero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numFStrokeFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUAnalogZero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUAnalogFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUStrokeZero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numUStrokeFull, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.numAnalogFull, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.numAnalogZero, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = My.Resources.Resources.外形図1
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = My.Resources.Resources.外形図1
        resources.ApplyResources(Me.PictureBox2, "PictureBox2")
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.TabStop = False
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'comChannel
        '
        resources.ApplyResources(Me.comChannel, "comChannel")
        Me.comChannel.FormattingEnabled = True
        Me.comChannel.Items.AddRange(New Object() {resources.GetString("comChannel.Items"), resources.GetString("comChannel.Items1")})
        Me.comChannel.Name = "comChannel"
        '
        'numFAnalogZero
        '
        Me.numFAnalogZero.BackColor = System.Drawing.Color.White
        Me.numFAnalogZero.DecimalPlaces = 1
        resources.ApplyResources(Me.numFAnalogZero, "numFAnalogZero")
        Me.numFAnalogZero.ForeColor = System.Drawing.Color.Black
        Me.numFAnalogZero.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFAnalogZero.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numFAnalogZero.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numFAnalogZero.Name = "numFAnalogZero"
        Me.numFAnalogZero.ReadOnly = True
        '
        'numFAnalogFull
        '
        Me.numFAnalogFull.BackColor = System.Drawing.Color.White
        Me.numFAnalogFull.DecimalPlaces = 1
        resources.ApplyResources(Me.numFAnalogFull, "numFAnalogFull")
        Me.numFAnalogFull.ForeColor = System.Drawing.Color.Black
        Me.numFAnalogFull.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFAnalogFull.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numFAnalogFull.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numFAnalogFull.Name = "numFAnalogFull"
        Me.numFAnalogFull.ReadOnly = True
        '
        'numFStrokeZero
        '
        Me.numFStrokeZero.DecimalPlaces = 1
        resources.ApplyResources(Me.numFStrokeZero, "numFStrokeZero")
        Me.numFStrokeZero.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFStrokeZero.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numFStrokeZero.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numFStrokeZero.Name = "numFStrokeZero"
        Me.numFStrokeZero.Value = New Decimal(New Integer() {50, 0, 0, 0})
        '
        'numFStrokeFull
        '
        Me.numFStrokeFull.DecimalPlaces = 1
        resources.ApplyResources(Me.numFStrokeFull, "numFStrokeFull")
        Me.numFStrokeFull.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numFStrokeFull.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numFStrokeFull.Minimum = New Decimal(New Integer() {214748364, 0, 0, -2147483648})
        Me.numFStrokeFull.Name = "numFStrokeFull"
        '
        'numUAnalogZero
        '
        Me.numUAnalogZero.DecimalPlaces = 1
        resources.ApplyResources(Me.numUAnalogZero, "numUAnalogZero")
        Me.numUAnalogZero.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numUAnalogZero.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numUAnalogZero.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numUAnalogZero.Name = "numUAnalogZero"
        '
        'numUAnalogFull
        '
        Me.numUAnalogFull.DecimalPlaces = 1
        resources.ApplyResources(Me.numUAnalogFull, "numUAnalogFull")
        Me.numUAnalogFull.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numUAnalogFull.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numUAnalogFull.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numUAnalogFull.Name = "numUAnalogFull"
        '
        'numUStrokeZero
        '
        Me.numUStrokeZero.DecimalPlaces = 1
        resources.ApplyResources(Me.numUStrokeZero, "numUStrokeZero")
        Me.numUStrokeZero.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numUStrokeZero.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numUStrokeZero.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numUStrokeZero.Name = "numUStrokeZero"
        '
        'numUStrokeFull
        '
        Me.numUStrokeFull.DecimalPlaces = 1
        resources.ApplyResources(Me.numUStrokeFull, "numUStrokeFull")
        Me.numUStrokeFull.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.numUStrokeFull.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numUStrokeFull.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numUStrokeFull.Name = "numUStrokeFull"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label13)
        Me.GroupBox1.Controls.Add(Me.comOutputType)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.numFAnalogZero)
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.numFAnalogFull)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.numFStrokeZero)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.numFStrokeFull)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'comOutputType
        '
        Me.comOutputType.FormattingEnabled = True
        Me.comOutputType.Items.AddRange(New Object() {resources.GetString("comOutputType.Items"), resources.GetString("comOutputType.Items1")})
        resources.ApplyResources(Me.comOutputType, "comOutputType")
        Me.comOutputType.Name = "comOutputType"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label12)
        Me.GroupBox2.Controls.Add(Me.Label11)
        Me.GroupBox2.Controls.Add(Me.btnAnalogCal)
        Me.GroupBox2.Controls.Add(Me.btnApply)
        Me.GroupBox2.Controls.Add(Me.numAnalogFull)
        Me.GroupBox2.Controls.Add(Me.numAnalogZero)
        Me.GroupBox2.Controls.Add(Me.PictureBox2)
        Me.GroupBox2.Controls.Add(Me.numUAnalogZero)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.numUStrokeFull)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.numUAnalogFull)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.numUStrokeZero)
        resources.ApplyResources(Me.GroupBox2, "GroupBox2")
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'btnAnalogCal
        '
        resources.ApplyResources(Me.btnAnalogCal, "btnAnalogCal")
        Me.btnAnalogCal.Name = "btnAnalogCal"
        Me.btnAnalogCal.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        resources.ApplyResources(Me.btnApply, "btnApply")
        Me.btnApply.Name = "btnApply"
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'numAnalogFull
        '
        resources.ApplyResources(Me.numAnalogFull, "numAnalogFull")
        Me.numAnalogFull.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numAnalogFull.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numAnalogFull.Name = "numAnalogFull"
        '
        'numAnalogZero
        '
        resources.ApplyResources(Me.numAnalogZero, "numAnalogZero")
        Me.numAnalogZero.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.numAnalogZero.Minimum = New Decimal(New Integer() {2147483647, 0, 0, -2147483648})
        Me.numAnalogZero.Name = "numAnalogZero"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'AnalogCal
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.comChannel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label10)
        Me.Name = "AnalogCal"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFAnalogZero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFAnalogFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFStrokeZero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numFStrokeFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUAnalogZero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUAnalogFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUStrokeZero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numUStrokeFull, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.numAnalogFull, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.numAnalogZero, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents comChannel As System.Windows.Forms.ComboBox
    Friend WithEvents numFAnalogZero As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFAnalogFull As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFStrokeZero As System.Windows.Forms.NumericUpDown
    Friend WithEvents numFStrokeFull As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUAnalogZero As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUAnalogFull As System.Windows.Forms.NumericUpDown
    Friend WithEvents numUStrokeZero As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnAnalogCal As System.Windows.Forms.Button
    Friend WithEvents btnApply As System.Windows.Forms.Button
    Friend WithEvents numAnalogFull As System.Windows.Forms.NumericUpDown
    Friend WithEvents numAnalogZero As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents numUStrokeFull As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents comOutputType As System.Windows.Forms.ComboBox
End Class
