''' <summary>
''' Tests Logout from the menu. With a scan log, it writes an export file grouped by area and
''' deletes the log. With no log it writes nothing, and when the export fails it keeps the log as it
''' was and shows a message. Each area in the export gets a header line followed by one detail line
''' per item.
''' </summary>
Public Class LogoutTests
    Inherits UiTest

    <Fact>
    Public Sub LogoutExportsTheScanLogByAreaAndDeletesIt()
        File.WriteAllLines("scanapp_temp_output.txt", {
            """u1"",""1"",""16/12/2026 09:05:03"",""7"",""ITEMA01""",
            """u1"",""1"",""16/12/2026 09:05:03"",""12"",""ITEMB02""",
            """u1"",""1"",""16/12/2026 09:05:03"",""7"",""ITEMC03"""})
        OnForms(Sub(login As frmLogin)
                    login.IDBox.Text = "u1"
                    login.OkButton.PerformClick()
                End Sub,
                Sub(menu As frmMain) menu.Exitbutton.PerformClick(),
                Sub(login As frmLogin) login.Close())
        frmLogin.Main()
        ' The header holds the first four characters of the machine name, padded with spaces to
        ' four.
        Dim host As String = Mid(Net.Dns.GetHostName(), 1, 4).PadRight(4, " "c)
        ' Area 7, first in the log, gets both its items under one header before area 12. Each
        ' header gives the area as six digits, the item count as ten digits, then the count
        ' number, host, ID padded to 30 and start time. Each detail line gives the area, the item
        ' padded to 25, then "001" and "1".
        Assert.Equal({
            "B000007" & "0000000002" & "1" & host & "u1".PadRight(30) & "16/12/2026 09:05:03",
            "D000007" & "ITEMA01".PadRight(25) & "001" & "1",
            "D000007" & "ITEMC03".PadRight(25) & "001" & "1",
            "B000012" & "0000000001" & "1" & host & "u1".PadRight(30) & "16/12/2026 09:05:03",
            "D000012" & "ITEMB02".PadRight(25) & "001" & "1"}, File.ReadAllLines("scanapp_output.txt"))
        Assert.False(File.Exists("scanapp_temp_output.txt"))
    End Sub

    <Fact>
    Public Sub LogoutWithoutScanLogWritesNothingAndAFailedExportKeepsTheLog()
        Dim menu As New frmMain
        menu.Show()
        menu.Exitbutton.PerformClick()
        ' With no scan log, Logout still closes the menu.
        Assert.True(menu.IsDisposed)
        Assert.False(File.Exists("scanapp_output.txt"))

        OnForms()
        ' The middle line has only two fields, which makes this export fail.
        Dim log As String() = {"""u1"",""1"",""t"",""7"",""ITEMA01""", """u1"",""1""", """u1"",""1"",""t"",""7"",""ITEMC03"""}
        File.WriteAllLines("scanapp_temp_output.txt", log)
        menu = New frmMain
        menu.Show()
        menu.Exitbutton.PerformClick()
        ' A failed export writes no file and leaves the log untouched.
        Assert.False(File.Exists("scanapp_output.txt"))
        Assert.Equal(log, File.ReadAllLines("scanapp_temp_output.txt"))
        ' The next scan appends to the log, which the failed Logout must have let go of.
        File.AppendAllText("scanapp_temp_output.txt", "")

        ' A full disk, as the export file's path.
        Diagnostics.Process.Start("ln", "-s /dev/full scanapp_output.txt").WaitForExit()
        ' This log is well formed, so only the write to the full disk fails.
        File.WriteAllLines("scanapp_temp_output.txt", log.Take(1))
        menu = New frmMain
        menu.Show()
        menu.Exitbutton.PerformClick()
        Assert.Equal(log.Take(1), File.ReadAllLines("scanapp_temp_output.txt"))
        ' The short line and the full disk each give one message, both with the same opening text.
        Assert.Equal(2, Messages.Count)
        Assert.All(Messages, Sub(m) Assert.StartsWith("The count could not be finalized: ", m))
    End Sub
End Class
