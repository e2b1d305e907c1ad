''' <summary>
''' Drives the count screen and checks what each scan adds to the scan log file. The first test goes
''' through the login and the menu and sets an area with Enter. It checks that a scanner's Tab keeps
''' the focus in the box and that the save panel shows and then hides. The second test sets the
''' login globals directly and feeds codes through Verify to check which are refused, which set the
''' area and which are logged.
''' </summary>
Public Class CountTests
    Inherits UiTest

    <Fact>
    Public Sub CountScansAnAreaThenAnItemIntoTheScanLog()
        Dim area As String = Nothing, label As String = Nothing
        Dim tabKept, panelShown, panelHidden As Boolean
        OnForms(Sub(login As frmLogin)
                    login.IDBox.Text = "alex"
                    login.OkButton.PerformClick()
                End Sub,
                Sub(menu As frmMain) menu.btnCount.PerformClick(),
                Sub(items As frmItems)
                    items.txtItemCode.Text = "007"
                    ' Enter after a numeric code sets the area, as the asserts on area and label
                    ' show.
                    Key(items.txtItemCode, "OnKeyUp", New KeyEventArgs(Keys.Enter))
                    area = items.AreaNumber
                    label = items.LocationLabel.Text
                    ' The expected log line holds 1234567, so the asterisks around the code are
                    ' dropped before logging.
                    items.txtItemCode.Text = "*1234567*"
                    ' A scanner's Tab: the key going down must leave the focus in the box.
                    items.txtItemCode.PreProcessControlMessage(Message.Create(items.txtItemCode.Handle, &H100, New IntPtr(Keys.Tab), IntPtr.Zero))
                    tabKept = items.ActiveControl Is items.txtItemCode
                    Key(items.txtItemCode, "OnKeyUp", New KeyEventArgs(Keys.Tab))
                    panelShown = items.SavePanel.Visible
                    ' The panel hides by itself, so this pumps messages until it goes or five
                    ' seconds pass.
                    WaitFor(Function() Not items.SavePanel.Visible)
                    panelHidden = Not items.SavePanel.Visible
                    items.btnClose.PerformClick()
                End Sub,
                Sub(menu As frmMain) menu.Close(),
                Sub(login As frmLogin) login.Close())
        frmLogin.Main()
        Assert.Equal("7", area)
        Assert.Equal("Area Number : 007", label)
        Assert.True(tabKept)
        Assert.True(panelShown)
        Assert.True(panelHidden)
        ' One quoted line per scan: ID, count number, start time, area and item.
        Assert.Equal({"""alex"",""1"",""" & DTStarted & """,""7"",""1234567"""}, File.ReadAllLines("scanapp_temp_output.txt"))
    End Sub

    <Fact>
    Public Sub CountScreenChecksEachScan()
        ' No login runs here, so the globals the log lines are built from are set by hand.
        LoginID = "u"
        LoginCountNumber = "1"
        DTStarted = "t"
        Dim cleared As String = Nothing
        Dim menu As New frmMain
        menu.Show()
        OnForms(Sub(items As frmItems)
                    Dim scan = Sub(code As String)
                                   items.txtItemCode.Text = code
                                   items.btnVerify.PerformClick()
                               End Sub
                    ' These seven codes give three messages, one area and two log lines, in the
                    ' order asserted below. "*123456*" sets area 123456. The 16-character code is
                    ' logged as 14 characters once its asterisks go, while the 15-digit code is
                    ' refused as over 14.
                    scan("   ")
                    scan("1234567")
                    scan("*123456*")
                    scan("AB")
                    scan("1234567")
                    scan("12345678901234**")
                    scan("123456789012345")
                    items.txtItemCode.Text = "99"
                    items.btnClear.PerformClick()
                    cleared = items.txtItemCode.Text
                    items.Close()
                End Sub)
        menu.btnCount.PerformClick()
        menu.Close()
        Assert.Equal({"Please scan an Area Number first", "The Area Number needs to be numerical", "Barcode should be maximum 14 characters"}, Messages)
        Assert.Equal({"""u"",""1"",""t"",""123456"",""1234567""", """u"",""1"",""t"",""123456"",""12345678901234"""},
                     File.ReadAllLines("scanapp_temp_output.txt"))
        Assert.Equal("", cleared)
    End Sub
End Class
