''' <summary>
''' Startup form that collects an ID and a count number, stores them with the start time in the
''' shared values LoginID, LoginCountNumber and DTStarted, then opens the main form modally.
''' Pressing Enter in the ID box moves to the count box, and pressing Enter there acts as OK. When
''' the main form closes, only the ID is cleared, so the next user keeps the same count number.
''' </summary>
Public Class frmLogin
    Inherits System.Windows.Forms.Form

    Dim LangFileName() As String

    ''' <summary>
    ''' Runs the message loop on this form, so Cancel ending the application ends the whole program.
    ''' </summary>
    Public Shared Sub Main()
        Application.Run(New frmLogin())
    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        IDBox.Focus()
        ' The count number defaults to "1", so usually only an ID has to be typed.
        CountBox.Text = "1"
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Application.Exit()
    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        If Len(IDBox.Text) = 0 Then
            MsgBox("Enter an ID")
            IDBox.Focus()
            Exit Sub
        End If

        If Len(CountBox.Text) = 0 Then
            MsgBox("Select a Count Number")
            CountBox.Focus()
            Exit Sub
        End If

        ' These values are set before the main form is built, so it can read them as soon as it
        ' loads.
        LoginID = IDBox.Text
        LoginCountNumber = CountBox.Text
        Application.DoEvents()
        Dim frmMain As New frmMain
        frmMain.Text = Me.Text
        frmMain.UserLabel.Text = "ID : " & LoginID & ", Count : " & LoginCountNumber
        ' The start time is stored as day-first text with a 24-hour clock, not as a date value.
        DTStarted = Format(Now(), "dd/MM/yyyy HH:mm:ss")
        frmMain.LblStartCount.Text = "Start : " & DTStarted
        frmMain.ShowDialog()
        frmMain.Dispose()
        IDBox.Text = ""
        IDBox.Focus()
    End Sub

    Private Sub IDBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles IDBox.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            CountBox.Focus()
        End If
    End Sub

    Private Sub CountBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles CountBox.KeyPress
        If e.KeyChar = ControlChars.Cr Then
            ' The key event arguments are passed as the click arguments, which the click handler
            ' never reads.
            OkButton_Click(Me, e)
        End If
    End Sub
End Class
