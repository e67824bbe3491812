<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Test
    Inherits System.Windows.Forms.Form

    'Form はコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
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

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbTxCommand = New System.Windows.Forms.ComboBox()
        Me.btnSend = New System.Windows.Forms.Button()
        Me.nudTxAddress = New System.Windows.Forms.NumericUpDown()
        Me.txtTxData = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.nudRxAddress = New System.Windows.Forms.NumericUpDown()
        Me.cmbRxCommand = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtRxData = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        CType(Me.nudTxAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.nudRxAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmbTxCommand
        '
        Me.cmbTxCommand.FormattingEnabled = True
        Me.cmbTxCommand.Location = New System.Drawing.Point(74, 22)
        Me.cmbTxCommand.Name = "cmbTxCommand"
        Me.cmbTxCommand.Size = New System.Drawing.Size(121, 20)
        Me.cmbTxCommand.TabIndex = 0
        '
        'btnSend
        '
        Me.btnSend.Location = New System.Drawing.Point(54, 101)
        Me.btnSend.Name = "btnSend"
        Me.btnSend.Size = New System.Drawing.Size(75, 23)
        Me.btnSend.TabIndex = 1
        Me.btnSend.Text = "送信"
        Me.btnSend.UseVisualStyleBackColor = True
        '
        'nudTxAddress
        '
        Me.nudTxAddress.Location = New System.Drawing.Point(74, 49)
        Me.nudTxAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudTxAddress.Name = "nudTxAddress"
        Me.nudTxAddress.Size = New System.Drawing.Size(120, 19)
        Me.nudTxAddress.TabIndex = 2
        Me.nudTxAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtTxData
        '
        Me.txtTxData.Location = New System.Drawing.Point(74, 74)
        Me.txtTxData.Name = "txtTxData"
        Me.txtTxData.Size = New System.Drawing.Size(121, 19)
        Me.txtTxData.TabIndex = 3
        Me.txtTxData.Text = "0"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(3, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 12)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "コマンド"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 12)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "アドレス"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(4, 77)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(33, 12)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "データ"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nudTxAddress)
        Me.GroupBox1.Controls.Add(Me.cmbTxCommand)
        Me.GroupBox1.Controls.Add(Me.btnSend)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.txtTxData)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(22, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 130)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "送信パケット"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.nudRxAddress)
        Me.GroupBox2.Controls.Add(Me.cmbRxCommand)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.txtRxData)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Location = New System.Drawing.Point(22, 148)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(200, 105)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "受信パケット"
        '
        'nudRxAddress
        '
        Me.nudRxAddress.Location = New System.Drawing.Point(74, 49)
        Me.nudRxAddress.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nudRxAddress.Name = "nudRxAddress"
        Me.nudRxAddress.Size = New System.Drawing.Size(120, 19)
        Me.nudRxAddress.TabIndex = 2
        Me.nudRxAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'cmbRxCommand
        '
        Me.cmbRxCommand.FormattingEnabled = True
        Me.cmbRxCommand.Location = New System.Drawing.Point(74, 22)
        Me.cmbRxCommand.Name = "cmbRxCommand"
        Me.cmbRxCommand.Size = New System.Drawing.Size(121, 20)
        Me.cmbRxCommand.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(4, 77)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(33, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "データ"
        '
        'txtRxData
        '
        Me.txtRxData.Location = New System.Drawing.Point(74, 74)
        Me.txtRxData.Name = "txtRxData"
        Me.txtRxData.Size = New System.Drawing.Size(121, 19)
        Me.txtRxData.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(3, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 12)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "アドレス"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(40, 12)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "コマンド"
        '
        'Test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(366, 288)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "Test"
        Me.Text = "Test"
        CType(Me.nudTxAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.nudRxAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbTxCommand As System.Windows.Forms.ComboBox
    Friend WithEvents btnSend As System.Windows.Forms.Button
    Friend WithEvents nudTxAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents txtTxData As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents nudRxAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmbRxCommand As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtRxData As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
End Class
