Option Strict Off
Option Explicit On

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Friend WithEvents MainMenuPanel As System.Windows.Forms.Panel
    Friend WithEvents Exitbutton As System.Windows.Forms.Button
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents btnCount As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LblStartCount As System.Windows.Forms.Label
    Friend WithEvents SavePanel As System.Windows.Forms.Panel
    Friend WithEvents SaveLabel As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.MainMenuPanel = New System.Windows.Forms.Panel
        Me.LblStartCount = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.UserLabel = New System.Windows.Forms.Label
        Me.btnCount = New System.Windows.Forms.Button
        Me.Exitbutton = New System.Windows.Forms.Button
        Me.SavePanel = New System.Windows.Forms.Panel
        Me.SaveLabel = New System.Windows.Forms.Label
        Me.MainMenuPanel.Controls.Add(Me.LblStartCount)
        Me.MainMenuPanel.Controls.Add(Me.Label1)
        Me.MainMenuPanel.Controls.Add(Me.UserLabel)
        Me.MainMenuPanel.Controls.Add(Me.btnCount)
        Me.MainMenuPanel.Controls.Add(Me.Exitbutton)
        Me.MainMenuPanel.Location = New System.Drawing.Point(9, 3)
        Me.MainMenuPanel.Size = New System.Drawing.Size(224, 264)
        Me.LblStartCount.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.LblStartCount.Location = New System.Drawing.Point(8, 42)
        Me.LblStartCount.Size = New System.Drawing.Size(212, 23)
        Me.LblStartCount.Text = "lblStartCount"
        Me.Label1.Location = New System.Drawing.Point(8, 63)
        Me.Label1.Size = New System.Drawing.Size(210, 23)
        Me.Label1.Text = "Press Logout To End the count"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.UserLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.UserLabel.Location = New System.Drawing.Point(8, 19)
        Me.UserLabel.Size = New System.Drawing.Size(212, 23)
        Me.UserLabel.Text = "ID : USER01"
        Me.btnCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Regular)
        Me.btnCount.Location = New System.Drawing.Point(65, 89)
        Me.btnCount.Size = New System.Drawing.Size(94, 41)
        Me.btnCount.Text = "Count"
        Me.Exitbutton.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Italic)
        Me.Exitbutton.Location = New System.Drawing.Point(65, 195)
        Me.Exitbutton.Size = New System.Drawing.Size(94, 41)
        Me.Exitbutton.Text = "Logout "
        Me.SavePanel.Controls.Add(Me.SaveLabel)
        Me.SavePanel.Location = New System.Drawing.Point(189, 0)
        Me.SavePanel.Size = New System.Drawing.Size(237, 268)
        Me.SavePanel.Visible = False
        Me.SaveLabel.BackColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.SaveLabel.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.SaveLabel.Location = New System.Drawing.Point(17, 33)
        Me.SaveLabel.Size = New System.Drawing.Size(203, 205)
        Me.SaveLabel.Text = "Finalizing Count"
        Me.SaveLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ClientSize = New System.Drawing.Size(242, 270)
        Me.Controls.Add(Me.SavePanel)
        Me.Controls.Add(Me.MainMenuPanel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Text = "ScanApp MainMenu"

    End Sub
End Class
