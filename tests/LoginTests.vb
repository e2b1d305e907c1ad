''' <summary>
''' Tests the login screen started through frmLogin.Main. The count box starts at "1". Enter moves
''' from the ID box to the count box and then logs in, and the menu shows the ID, count number and
''' start time. Going back to login clears only the ID. It also checks the messages for a missing ID
''' or count number, and that Cancel leaves no form open.
''' </summary>
Public Class LoginTests
    Inherits UiTest

    <Fact>
    Public Sub StartOpensLoginWithCountNumberOne()
        Dim count As String = Nothing
        OnForms(Sub(login As frmLogin)
                    count = login.CountBox.Text
                    login.Close()
                End Sub)
        frmLogin.Main()
        Assert.Equal("1", count)
    End Sub

    <Fact>
    Public Sub LoginWithEnterOpensMenuThenClearsOnlyTheId()
        Dim menu As frmMain = Nothing
        Dim movedToCount As Boolean
        Dim user As String = Nothing, start As String = Nothing, idAfter As String = Nothing, countAfter As String = Nothing
        OnForms(Sub(login As frmLogin)
                    login.IDBox.Text = "alex"
                    login.CountBox.Text = "2"
                    ' ChrW(13) is Enter, raised as a key press.
                    Key(login.IDBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                    movedToCount = login.ActiveControl Is login.CountBox
                    Key(login.CountBox, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
                End Sub,
                Sub(f As Form)
                    ' The form is taken as any Form and cast, so the NotNull assert below checks
                    ' that the form after login is the menu.
                    menu = TryCast(f, frmMain)
                    user = menu.UserLabel.Text
                    start = menu.LblStartCount.Text
                    f.Close()
                End Sub,
                Sub(login As frmLogin)
                    ' Closing the menu brings the login form back to the top, so this step runs on
                    ' it.
                    idAfter = login.IDBox.Text
                    countAfter = login.CountBox.Text
                    login.Close()
                End Sub)
        frmLogin.Main()
        Assert.True(movedToCount)
        Assert.NotNull(menu)
        Assert.Equal("ID : alex, Count : 2", user)
        Assert.Equal("Start : " & DTStarted, start)
        ' The start time has two-digit date parts, a four-digit year and a time with seconds.
        Assert.Matches("^\d\d/\d\d/\d{4} \d\d:\d\d:\d\d$", DTStarted)
        Assert.Equal("alex", LoginID)
        Assert.Equal("2", LoginCountNumber)
        Assert.Equal("", idAfter)
        Assert.Equal("2", countAfter)
    End Sub

    <Fact>
    Public Sub LoginNeedsAnIdAndACountNumber()
        OnForms(Sub(login As frmLogin)
                    login.IDBox.Text = ""
                    ' Each missing field gives one message box, which the timer records and closes
                    ' while the form stays open for the next try.
                    login.OkButton.PerformClick()
                    login.IDBox.Text = "alex"
                    login.CountBox.Text = ""
                    login.OkButton.PerformClick()
                    login.Close()
                End Sub)
        frmLogin.Main()
        Assert.Equal({"Enter an ID", "Select a Count Number"}, Messages)
    End Sub

    <Fact>
    Public Sub ExitEndsTheProgram()
        OnForms(Sub(login As frmLogin) login.CancelButton.PerformClick())
        frmLogin.Main()
        ' Cancel must leave no form open at all.
        Assert.Empty(Application.OpenForms)
    End Sub
End Class
