''' <summary>
''' Device options: the IDC input polarity and the IDC logging threshold in percent.
''' </summary>
Public Class frmOptions
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code"
    Friend WithEvents grpPolarity As System.Windows.Forms.GroupBox
    Friend WithEvents btnBlack As System.Windows.Forms.RadioButton
    Friend WithEvents btnRed As System.Windows.Forms.RadioButton
    Friend WithEvents btnAuto As System.Windows.Forms.RadioButton
    Friend WithEvents lblLoggingThreshold As System.Windows.Forms.Label
    Friend WithEvents nudLoggingThreshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.grpPolarity = New System.Windows.Forms.GroupBox()
        Me.btnBlack = New System.Windows.Forms.RadioButton()
        Me.btnRed = New System.Windows.Forms.RadioButton()
        Me.btnAuto = New System.Windows.Forms.RadioButton()
        Me.lblLoggingThreshold = New System.Windows.Forms.Label()
        Me.nudLoggingThreshold = New System.Windows.Forms.NumericUpDown()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.grpPolarity.SuspendLayout()
        CType(Me.nudLoggingThreshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpPolarity
        '
        Me.grpPolarity.Controls.Add(Me.btnBlack)
        Me.grpPolarity.Controls.Add(Me.btnRed)
        Me.grpPolarity.Controls.Add(Me.btnAuto)
        Me.grpPolarity.Location = New System.Drawing.Point(12, 12)
        Me.grpPolarity.Size = New System.Drawing.Size(260, 100)
        Me.grpPolarity.Text = "IDC Input Polarity"
        Me.btnBlack.Location = New System.Drawing.Point(12, 20)
        Me.btnBlack.Size = New System.Drawing.Size(230, 22)
        Me.btnBlack.Text = "Black wire"
        Me.btnRed.Location = New System.Drawing.Point(12, 44)
        Me.btnRed.Size = New System.Drawing.Size(230, 22)
        Me.btnRed.Text = "Red wire"
        Me.btnAuto.Location = New System.Drawing.Point(12, 68)
        Me.btnAuto.Size = New System.Drawing.Size(230, 22)
        Me.btnAuto.Text = "Auto detect"
        '
        'lblLoggingThreshold
        '
        Me.lblLoggingThreshold.Location = New System.Drawing.Point(12, 126)
        Me.lblLoggingThreshold.Size = New System.Drawing.Size(170, 20)
        Me.lblLoggingThreshold.Text = "Logging Threshold (INJ %)"
        '
        'nudLoggingThreshold
        '
        Me.nudLoggingThreshold.DecimalPlaces = 1
        Me.nudLoggingThreshold.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.nudLoggingThreshold.Location = New System.Drawing.Point(190, 124)
        Me.nudLoggingThreshold.Maximum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.nudLoggingThreshold.Size = New System.Drawing.Size(82, 20)
        '
        'OK_Button / Cancel_Button
        '
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Location = New System.Drawing.Point(116, 160)
        Me.OK_Button.Text = "OK"
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Location = New System.Drawing.Point(197, 160)
        Me.Cancel_Button.Text = "Cancel"
        '
        'frmOptions
        '
        Me.AcceptButton = Me.OK_Button
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(284, 195)
        Me.Controls.Add(Me.grpPolarity)
        Me.Controls.Add(Me.lblLoggingThreshold)
        Me.Controls.Add(Me.nudLoggingThreshold)
        Me.Controls.Add(Me.OK_Button)
        Me.Controls.Add(Me.Cancel_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmOptions"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Options"
        Me.grpPolarity.ResumeLayout(False)
        CType(Me.nudLoggingThreshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
    End Sub
#End Region

End Class
