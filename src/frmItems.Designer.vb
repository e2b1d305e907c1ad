Partial Class frmItems
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents LocationLabel As System.Windows.Forms.Label
    Friend WithEvents txtItemCode As System.Windows.Forms.TextBox
    Friend WithEvents lblScanBarcode As System.Windows.Forms.Label
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents SavePanel As System.Windows.Forms.Panel
    Friend WithEvents SaveLabel As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Hidetimer As System.Windows.Forms.Timer

    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.btnClear = New System.Windows.Forms.Button
        Me.btnVerify = New System.Windows.Forms.Button
        Me.LocationLabel = New System.Windows.Forms.Label
        Me.txtItemCode = New System.Windows.Forms.TextBox
        Me.lblScanBarcode = New System.Windows.Forms.Label
        Me.UserLabel = New System.Windows.Forms.Label
        Me.SavePanel = New System.Windows.Forms.Panel
        Me.SaveLabel = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.Hidetimer = New System.Windows.Forms.Timer
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(123, 160)
        Me.btnClear.Size = New System.Drawing.Size(103, 35)
        Me.btnClear.Text = "Clear"
        '
        'btnVerify
        '
        Me.btnVerify.Location = New System.Drawing.Point(9, 160)
        Me.btnVerify.Size = New System.Drawing.Size(95, 35)
        Me.btnVerify.Text = "Save"
        '
        'LocationLabel
        '
        Me.LocationLabel.Location = New System.Drawing.Point(10, 59)
        Me.LocationLabel.Size = New System.Drawing.Size(216, 15)
        Me.LocationLabel.Text = "LocationLabel"
        '
        'txtItemCode
        '
        Me.txtItemCode.Location = New System.Drawing.Point(10, 109)
        Me.txtItemCode.MaxLength = 50
        Me.txtItemCode.Size = New System.Drawing.Size(212, 21)
        '
        'lblScanBarcode
        '
        Me.lblScanBarcode.Location = New System.Drawing.Point(10, 91)
        Me.lblScanBarcode.Size = New System.Drawing.Size(216, 15)
        Me.lblScanBarcode.Text = "Scan Barcode"
        '
        'UserLabel
        '
        Me.UserLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.UserLabel.Location = New System.Drawing.Point(13, 36)
        Me.UserLabel.Size = New System.Drawing.Size(212, 23)
        Me.UserLabel.Text = "User : ALEX"
        '
        'SavePanel
        '
        Me.SavePanel.Controls.Add(Me.SaveLabel)
        Me.SavePanel.Location = New System.Drawing.Point(191, 0)
        Me.SavePanel.Size = New System.Drawing.Size(237, 268)
        Me.SavePanel.Visible = False
        '
        'SaveLabel
        '
        Me.SaveLabel.BackColor = System.Drawing.Color.FromArgb(0, 192, 0)
        Me.SaveLabel.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.SaveLabel.Location = New System.Drawing.Point(17, 33)
        Me.SaveLabel.Size = New System.Drawing.Size(203, 205)
        Me.SaveLabel.Text = vbCrLf & vbCrLf & "Saving Data"
        Me.SaveLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic)
        Me.btnClose.Location = New System.Drawing.Point(46, 216)
        Me.btnClose.Size = New System.Drawing.Size(139, 35)
        Me.btnClose.Text = "Close "
        '
        'Hidetimer
        '
        Me.Hidetimer.Interval = 500
        '
        'frmItems
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.SavePanel)
        Me.Controls.Add(Me.UserLabel)
        Me.Controls.Add(Me.txtItemCode)
        Me.Controls.Add(Me.lblScanBarcode)
        Me.Controls.Add(Me.LocationLabel)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.btnVerify)
        Me.Controls.Add(Me.btnClose)
        Me.Menu = Me.MainMenu1
        Me.Text = "Verify Barcodes"
    End Sub
End Class
