''' <summary>
''' Shown while the data log downloads: one step of prgDownload for each LoggedData message.
''' </summary>
Public Class frmProgress
    Inherits System.Windows.Forms.Form

#Region "CONSTANTS"
    ' The device holds at most 9000 points, 16 to a message.
    Private Const m_MAXLOGGEDDATAMESSAGES As Integer = (9000 + CSafetyDevice.NUMBEROFLOGGEDDATAPOINTS - 1) \ CSafetyDevice.NUMBEROFLOGGEDDATAPOINTS
#End Region

#Region "Windows Form Designer generated code"
    Friend WithEvents prgDownload As System.Windows.Forms.ProgressBar

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.prgDownload = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'prgDownload
        '
        Me.prgDownload.Location = New System.Drawing.Point(12, 12)
        Me.prgDownload.Maximum = m_MAXLOGGEDDATAMESSAGES
        Me.prgDownload.Name = "prgDownload"
        Me.prgDownload.Size = New System.Drawing.Size(300, 23)
        '
        'frmProgress
        '
        Me.ClientSize = New System.Drawing.Size(324, 47)
        Me.Controls.Add(Me.prgDownload)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "frmProgress"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Downloading Data Log..."
        Me.ResumeLayout(False)
    End Sub
#End Region

End Class
