''' <summary>
''' Scanning form that takes an area number, then item codes, and appends each item as a quoted CSV
''' line to a text file. VerifyBarcode does the work and runs from the Verify button or from Enter
''' or Tab in the code box. A short entry sets the current area and a longer one is saved under it.
''' After each save SavePanel stays visible until Hidetimer fires.
''' </summary>
Public Class frmItems

    ''' <summary>
    ''' Empty until a valid area is scanned, and item scans are refused while it is empty;
    ''' ClearScreen leaves it unchanged, so one area applies to every following item.
    ''' </summary>
    Friend AreaNumber As String

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frmItems_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtItemCode.Focus()
        SavePanel.Left = 3
        SavePanel.Top = 0
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ClearScreen()
    End Sub

    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        VerifyBarcode()
    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        SavePanel.Visible = False
        ClearScreen()
    End Sub

    Private Sub ClearScreen()

        txtItemCode.Text = ""
        txtItemCode.Focus()

    End Sub

    Private Sub VerifyBarcode()

        txtItemCode.Text = Trim(txtItemCode.Text)
        ' Stars are stripped before the length checks, so "*123*" counts as three characters and
        ' is read as an area.
        txtItemCode.Text = Replace(txtItemCode.Text, "*", "")

        If Len(txtItemCode.Text) = 0 Then
            txtItemCode.Focus()
            Exit Sub
        End If

        If Len(txtItemCode.Text) > 14 Then
            MsgBox("Barcode should be maximum 14 characters")
            txtItemCode.Text = ""
            txtItemCode.Focus()
            Exit Sub
        End If


        ' Length alone picks the role: 1 to 6 characters is an area number, 7 to 14 an item code.
        If Len(txtItemCode.Text) <= 6 Then

            ' As on the area screen, an area that Val doesn't read as 1 or more is refused.
            If Val(txtItemCode.Text) < 1 Then
                MsgBox("The Area Number needs to be numerical")
                txtItemCode.Text = ""
                txtItemCode.Focus()
                Exit Sub
            End If

            btnVerify.Text = "Save"
            lblScanBarcode.Text = "Scan Area Number or Item Code"
            ' Val normalises the area, so "007" is stored as "7", while the label shows the raw
            ' scan.
            AreaNumber = Val(txtItemCode.Text).ToString.Trim
            LocationLabel.Text = "Area Number : " & txtItemCode.Text
            txtItemCode.Text = ""
            txtItemCode.Focus()
            Exit Sub

        Else

            If AreaNumber = "" Then
                MsgBox("Please scan an Area Number first")
                txtItemCode.Text = ""
                txtItemCode.Focus()
                Exit Sub
            End If

            Dim sData As String
            Dim swriter As System.IO.StreamWriter
            ' Opened in append mode on a relative path for each item and closed right after the
            ' write, so each line is on disk before the next scan.
            swriter = New System.IO.StreamWriter("scanapp_temp_output.txt", True)

            ' Five comma-separated fields, each in double quotes; area 7 with code 12345678 ends
            ' the line with "7","12345678".
            sData = """" & LoginID & """,""" & LoginCountNumber & """,""" & DTStarted & """,""" & Me.AreaNumber & """,""" & txtItemCode.Text & """"

            txtItemCode.Text = ""

            ' Yields so the form can repaint and show SavePanel while the file is written.
            Application.DoEvents()
            SavePanel.Visible = True
            swriter.WriteLine(sData)
            swriter.Flush()
            swriter.Close()

            Application.DoEvents()

            ' The timer's Tick hides SavePanel and returns the focus to the box.
            Hidetimer.Enabled = True
        End If
    End Sub

    Private Sub txtBarcode1_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            txtItemCode.Focus()
        End If
    End Sub

    Private Sub txtItemCode_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtItemCode.KeyUp
        If e.KeyCode = Keys.Tab Or e.KeyCode = Keys.Enter Then
            VerifyBarcode()
        End If
    End Sub

    Private Sub txtItemCode_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles txtItemCode.PreviewKeyDown
        ' Windows Forms moves the focus on Tab before the key comes up; keeping Tab in the box lets
        ' a scanner's Tab suffix reach txtItemCode_KeyUp, as Enter does.
        e.IsInputKey = (e.KeyCode = Keys.Tab)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Hidetimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Hidetimer.Tick
        Hidetimer.Enabled = False
        SavePanel.Visible = False
        txtItemCode.Focus()
    End Sub
End Class
