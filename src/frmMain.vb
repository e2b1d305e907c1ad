' On exit, the scan log in scanapp_temp_output.txt is turned into the fixed-width export
' scanapp_output.txt and then deleted. The Count button instead opens frmItems as a modal dialog
' that asks for an area number. FinalizeCount reads each non-blank log line into ScanData and
' collects the distinct area numbers in first-seen order. Then, area by area, it writes one B
' header holding that area's scan count, followed by one D line per scan.
Option Strict Off
Option Explicit On

Public Class frmMain

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Places the progress panel that FinalizeCount shows while it works.
        SavePanel.Left = 3
        SavePanel.Top = 0
    End Sub

    Private Sub MainMenuPanel_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MainMenuPanel.GotFocus
    End Sub

    Private Sub Exitbutton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Exitbutton.Click
        ' The form still closes after a failed finalize, because FinalizeCount only shows the
        ' error and returns.
        FinalizeCount()
        Me.Close()
    End Sub

    Private Sub btnCount_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCount.Click
        Dim frm As New frmItems

        frm.Text = "Count"
        frm.UserLabel.Text = Me.UserLabel.Text
        frm.LocationLabel.Text = "Area Number : "
        frm.lblScanBarcode.Text = "Scan Area Number"
        frm.btnVerify.Text = "Continue"
        frm.AreaNumber = ""
        frm.ShowDialog()
        ' ShowDialog does not dispose the form when it closes, so it is disposed here after the
        ' user finishes.
        frm.Dispose()
    End Sub

    Private Sub FinalizeCount()
        Dim filein As System.IO.StreamReader = Nothing
        Dim aline As String
        Dim tmpstr As String
        Dim tmpstrary() As String

        ' Both arrays keep one empty slot at the end, so the filled count always equals
        ' GetUpperBound(0). That is why later loops stop at GetUpperBound(0) - 1, and why a bound
        ' of 0 means nothing was read.
        Dim AreaUploaded(0) As String

        aline = ""
        tmpstr = ""

        Dim ScanData(0) As ScanDataStruct
        Dim Matched As Boolean
        If System.IO.File.Exists("scanapp_temp_output.txt") Then
            SaveLabel.Text = vbCrLf & "Finalizing Count"
            SavePanel.Visible = True
            ' Lets the panel paint before the file work blocks the UI thread.
            System.Windows.Forms.Application.DoEvents()

            Try
                filein = New System.IO.StreamReader("scanapp_temp_output.txt")
                Do
                    aline = filein.ReadLine
                    If Not aline Is Nothing Then
                        aline = Trim(aline)
                        If Len(aline) > 0 Then
                            tmpstrary = aline.Split(",")
                            ' Only the first five comma-separated fields are used and any further
                            ' fields are ignored. Quotes are removed, but a comma inside a quoted
                            ' field still splits it.
                            For i As Integer = 0 To 4
                                tmpstrary(i) = Replace(tmpstrary(i), """", "")
                            Next i
                            ScanData(ScanData.GetUpperBound(0)).loginId = tmpstrary(0)
                            ScanData(ScanData.GetUpperBound(0)).LoginCountNumber = tmpstrary(1)
                            ScanData(ScanData.GetUpperBound(0)).DTStarted = tmpstrary(2)
                            ScanData(ScanData.GetUpperBound(0)).AreaNumber = tmpstrary(3)
                            ScanData(ScanData.GetUpperBound(0)).ItemCode = tmpstrary(4)
                            ReDim Preserve ScanData(ScanData.GetUpperBound(0) + 1)
                            Matched = False
                            ' A linear search over the filled slots keeps AreaUploaded distinct
                            ' and in first-seen order, e.g. areas 12, 7, 12 give {"12", "7", ""}.
                            For i As Integer = 0 To AreaUploaded.GetUpperBound(0) - 1
                                If AreaUploaded(i) = tmpstrary(3) Then
                                    Matched = True
                                    Exit For
                                End If
                            Next i
                            If Not Matched Then
                                AreaUploaded(AreaUploaded.GetUpperBound(0)) = tmpstrary(3)
                                ReDim Preserve AreaUploaded(AreaUploaded.GetUpperBound(0) + 1)
                            End If

                        End If
                    End If
                Loop Until aline Is Nothing
            Catch ex As Exception
                ' A short line or a read error stops the Logout before anything is written and
                ' keeps the log, so no scan is lost.
                MsgBox("The count could not be finalized: " & ex.Message)
                Exit Sub
            Finally
                If filein IsNot Nothing Then filein.Close()
            End Try
            ' With an empty or all-blank log nothing is written, yet the log is still deleted
            ' below.
            If ScanData.GetUpperBound(0) > 0 Then
                Dim fileout As New System.IO.StreamWriter("scanapp_output.txt", False)
                fileout.AutoFlush = True
                Dim CurrentAreaCount As Long
                Dim Output_Rec_Area As Boolean
                Try
                    ' Each area pass scans every record twice, first to count them for the header,
                    ' then to write them. Records therefore come out grouped by area even when the
                    ' log interleaved them.
                    For AreaIndex As Integer = 0 To (AreaUploaded.GetUpperBound(0) - 1)
                        Output_Rec_Area = False
                        CurrentAreaCount = 0
                        For j As Integer = 0 To ScanData.GetUpperBound(0) - 1
                            If AreaUploaded(AreaIndex) = ScanData(j).AreaNumber Then
                                CurrentAreaCount = CurrentAreaCount + 1
                            End If
                        Next j
                        For j As Integer = 0 To ScanData.GetUpperBound(0) - 1
                            If AreaUploaded(AreaIndex) = ScanData(j).AreaNumber Then
                                If Output_Rec_Area = False Then
                                    ' For area "12" with two scans the header starts
                                    ' "B0000120000000002". It continues with the count number, up
                                    ' to four characters of the host name padded to four, the
                                    ' login id padded to 30, and the start time. PadLeft and
                                    ' PadRight never truncate, so longer values widen the record.
                                    tmpstr = "B"
                                    tmpstr &= ScanData(j).AreaNumber.PadLeft(6, "0")
                                    tmpstr &= CurrentAreaCount.ToString.PadLeft(10, "0")
                                    tmpstr &= ScanData(j).LoginCountNumber
                                    tmpstr &= Mid(Net.Dns.GetHostName(), 1, 4).PadRight(4, " ")
                                    tmpstr &= ScanData(j).loginId.PadRight(30, " ")
                                    tmpstr &= ScanData(j).DTStarted

                                    fileout.WriteLine(tmpstr)
                                    Output_Rec_Area = True
                                End If

                                ' Each scan gives one detail line with the item code padded to 25
                                ' and a fixed quantity of 001.
                                tmpstr = "D"
                                tmpstr &= ScanData(j).AreaNumber.PadLeft(6, "0")
                                tmpstr &= ScanData(j).ItemCode.PadRight(25, " ")
                                tmpstr &= "001"
                                tmpstr &= ScanData(j).LoginCountNumber
                                fileout.WriteLine(tmpstr)
                            End If
                        Next j

                    Next AreaIndex
                    fileout.Flush()
                    fileout.Close()
                Catch ex As Exception
                    MsgBox("The count could not be finalized: " & ex.Message)
                    Exit Sub
                Finally
                    ' After a failed write the close fails again, but it still frees the file.
                    Try
                        fileout.Close()
                    Catch
                    End Try
                End Try
            End If
            ' The log is deleted only once the export is written; an error above keeps it.
            System.IO.File.Delete("scanapp_temp_output.txt")
        End If
    End Sub
End Class
