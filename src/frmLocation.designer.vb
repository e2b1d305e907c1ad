Partial Class frmLocation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents txtLocationCode As System.Windows.Forms.TextBox
    Friend WithEvents UserLabel As System.Windows.Forms.Label
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Private Sub InitializeComponent()
        Me.MainMenu1 = New System.Windows.Forms.MainMenu
        Me.btnContinue = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtLocationCode = New System.Windows.Forms.TextBox
        Me.UserLabel = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.btnClear = New System.Windows.Forms.Button
        '
        'btnContinue
        '
        Me.btnContinue.Location = New System.Drawing.Point(10, 149)
        Me.btnContinue.Size = New System.Drawing.Size(95, 35)
        Me.btnContinue.Text = "Continue"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(10, 59)
        Me.Label1.Size = New System.Drawing.Size(216, 15)
        Me.Label1.Text = "Scan Area Number"
        '
        'txtLocationCode
        '
        Me.txtLocationCode.Location = New System.Drawing.Point(10, 79)
        Me.txtLocationCode.MaxLength = 6
        Me.txtLocationCode.Size = New System.Drawing.Size(212, 21)
        '
        'UserLabel
        '
        Me.UserLabel.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.UserLabel.Location = New System.Drawing.Point(13, 36)
        Me.UserLabel.Size = New System.Drawing.Size(212, 23)
        Me.UserLabel.Text = "User : DEMO"
        '
        'btnClose
        '
        Me.btnClose.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Italic)
        Me.btnClose.Location = New System.Drawing.Point(65, 216)
        Me.btnClose.Size = New System.Drawing.Size(95, 35)
        Me.btnClose.Text = "Close "
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(127, 149)
        Me.btnClear.Size = New System.Drawing.Size(95, 35)
        Me.btnClear.Text = "Clear"
        '
        'frmLocation
        '
        Me.ClientSize = New System.Drawing.Size(240, 268)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.UserLabel)
        Me.Controls.Add(Me.txtLocationCode)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.btnClose)
        Me.Menu = Me.MainMenu1
        Me.Text = "Verify Barcodes"

    End Sub

End Class
