''' <summary>
''' Tests the area entry screen. A numeric code opens the count screen for that area and empties the
''' box. A code that is not a number gets a message, and Clear and Close are then exercised.
''' </summary>
Public Class AreaEntryTests
    Inherits UiTest

    <Fact>
    Public Sub AreaEntryOpensTheCountScreenForTheArea()
        Dim area As String = Nothing, label As String = Nothing
        Dim entry As New frmLocation
        entry.Show()
        entry.txtLocationCode.Text = "007"
        ' The step is queued before the click so it can run on the count screen, and the asserts
        ' after the click read what it captured.
        OnForms(Sub(items As frmItems)
                    area = items.AreaNumber
                    label = items.LocationLabel.Text
                    items.Close()
                End Sub)
        entry.btnContinue.PerformClick()
        ' The area is stored without leading zeros, so "007" becomes "7", while the label shows
        ' the code as typed.
        Assert.Equal("7", area)
        Assert.Equal("Area Number : 007", label)
        Assert.Equal("", entry.txtLocationCode.Text)
        entry.Close()
    End Sub

    <Fact>
    Public Sub AreaEntryRefusesANonNumberAndClearsAndCloses()
        Dim entry As New frmLocation
        entry.Show()
        ' No steps are given, so the timer only records and closes the message box.
        OnForms()
        entry.txtLocationCode.Text = "A12"
        entry.btnContinue.PerformClick()
        Assert.Equal({"The Area Number needs to be numerical"}, Messages)
        entry.btnClear.PerformClick()
        Assert.Equal("", entry.txtLocationCode.Text)
        entry.btnClose.PerformClick()
        Assert.True(entry.IsDisposed)
    End Sub
End Class
