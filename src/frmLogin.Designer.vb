Partial Class frmLogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents PasswordLabel As System.Windows.Forms.Label
    Friend WithEvents IDBox As System.Windows.Forms.TextBox
    Friend WithEvents CountBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.PasswordLabel = New System.Windows.Forms.Label
        Me.IDBox = New System.Windows.Forms.TextBox
        Me.CountBox = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.Label1.Location = New System.Drawing.Point(8, 91)
        Me.Label1.Size = New System.Drawing.Size(80, 30)
        Me.Label1.Text = "ID"
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(8, 188)
        Me.OkButton.Size = New System.Drawing.Size(96, 35)
        Me.OkButton.Text = "Login"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(131, 188)
        Me.CancelButton.Size = New System.Drawing.Size(96, 35)
        Me.CancelButton.Text = "Exit"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Size = New System.Drawing.Size(224, 24)
        Me.Label2.Text = "Scan Application 1.2.3"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 51)
        Me.Label3.Size = New System.Drawing.Size(224, 16)
        Me.Label3.Text = "Copyright Garnezo 2016-2018"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PasswordLabel
        '
        Me.PasswordLabel.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.PasswordLabel.Location = New System.Drawing.Point(8, 130)
        Me.PasswordLabel.Size = New System.Drawing.Size(96, 28)
        Me.PasswordLabel.Text = "Count Nr."
        '
        'IDBox
        '
        Me.IDBox.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.IDBox.Location = New System.Drawing.Point(94, 92)
        Me.IDBox.MaxLength = 30
        Me.IDBox.Size = New System.Drawing.Size(132, 29)
        '
        'CountBox
        '
        Me.CountBox.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.CountBox.Items.Add("A")
        Me.CountBox.Items.Add("B")
        Me.CountBox.Items.Add("C")
        Me.CountBox.Location = New System.Drawing.Point(94, 129)
        Me.CountBox.Size = New System.Drawing.Size(133, 30)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 67)
        Me.Label4.Size = New System.Drawing.Size(224, 16)
        Me.Label4.Text = "for Renbezo"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmLogin
        '
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CountBox)
        Me.Controls.Add(Me.IDBox)
        Me.Controls.Add(Me.PasswordLabel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.Label1)
        Me.Text = "Login"

    End Sub

End Class
