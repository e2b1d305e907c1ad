''' <summary>
''' Takes an area number typed or scanned into the location box and opens the count form for that
''' area. Releasing Tab or Enter in the box, or pressing Continue, runs the check. Clearing the
''' screen and finishing each count both empty the box and return focus to it, ready for the next
''' area.
''' </summary>
Public Class frmLocation
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmLocation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.txtLocationCode.Focus()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearScreen()
    End Sub

    Private Sub ClearScreen()
        txtLocationCode.Text = ""
        txtLocationCode.Focus()
    End Sub

    Private Sub VerifyBarcode()
        txtLocationCode.Text = Trim(txtLocationCode.Text)
        ' Input that is blank after trimming is ignored without a message, and focus stays in the
        ' box.
        If Len(txtLocationCode.Text) = 0 Then
            txtLocationCode.Focus()
            Exit Sub
        End If

        ' Val reads only leading digits, so "12A" passes as 12, while "0", "-3" or "A12" give
        ' values below 1 and are rejected.
        If Val(txtLocationCode.Text) < 1 Then
            MsgBox("The Area Number needs to be numerical")
            txtLocationCode.Focus()
            Exit Sub
        End If


        Dim frmItems As New frmItems
        frmItems.Text = "Count"
        frmItems.UserLabel.Text = UserLabel.Text
        frmItems.LocationLabel.Text = "Area Number : " & txtLocationCode.Text
        ' The count form gets the parsed number, so "007" arrives as "7", while the label above
        ' keeps the text as typed.
        frmItems.AreaNumber = Val(txtLocationCode.Text).ToString.Trim
        ' ShowDialog blocks until the count form closes, and a modal form is not disposed on
        ' close, hence the explicit Dispose.
        frmItems.ShowDialog()
        frmItems.Dispose()
        txtLocationCode.Text = ""
        txtLocationCode.Focus()

    End Sub

    Private Sub txtLocationCode_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLocationCode.KeyUp
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            VerifyBarcode()
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        VerifyBarcode()
    End Sub
End Class
