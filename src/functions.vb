' Declares the Windows CE kernel call KernelIoControl with an IOCTL code for it, and formats the
' current time as a text stamp whose fields are zero-padded to a fixed layout.
Imports System.Runtime.InteropServices

Module functions
    Private Const ERROR_NOT_SUPPORTED As Integer = 50
    Private Const ERROR_INSUFFICIENT_BUFFER As Integer = 122

    ''' <summary>
    ''' SetLastError keeps the Win32 error for Marshal.GetLastWin32Error after a False return.
    ''' </summary>
    <DllImport("CoreDll.dll", SetLastError:=True, CharSet:=CharSet.Ansi, ExactSpelling:=True)> _
    Public Function KernelIoControl(ByVal dwIoControlCode As Int32, ByVal lpInBuf As IntPtr, ByVal nInBufSize As Int32, _
    ByVal lpOutBuf As Byte(), ByVal nOutBufSize As Int32, ByRef lpBytesReturned As Int32) As Boolean
    End Function


    Private METHOD_BUFFERED As Integer = 0
    Private FILE_ANY_ACCESS As Integer = 0
    Private FILE_DEVICE_HAL As Integer = &H101
    ''' <summary>
    ''' With access and method at zero, &amp;H101 times &amp;H10000 gives &amp;H1010000, and ORing
    ''' &amp;H54 gives &amp;H1010054.
    ''' </summary>
    Private IOCTL_HAL_GET_DEVICEID As Int32 = (FILE_DEVICE_HAL * &H10000) Or (FILE_ANY_ACCESS * &H4000) Or &H54 Or METHOD_BUFFERED

    Function CurrentDateTime() As String

        Dim sdate, smonth, syear, shour, sminute, ssecond As String
        ' The clock is read once, so the fields can't straddle a rollover.
        Dim dtNow As Date = Now

        sdate = Trim(DateAndTime.Day(dtNow))
        If sdate.Length = 1 Then 'μήπως η ημερομηνία είναι ένας αριθμός
            sdate = "0" & sdate 'τότε συμπληρώνω και από μπροστά ένα 0
        End If

        smonth = Trim(Month(dtNow))
        If smonth.Length = 1 Then
            smonth = "0" & smonth
        End If

        syear = Trim(Year(dtNow))

        shour = Trim(Hour(dtNow))
        If shour.Length = 1 Then
            shour = "0" & shour
        End If

        sminute = Trim(Minute(dtNow))
        If sminute.Length = 1 Then
            sminute = "0" & sminute
        End If

        ssecond = Trim(Second(dtNow))
        If ssecond.Length = 1 Then
            ssecond = "0" & ssecond
        End If

        ' At 9:04:07 the time part is "09:04:07"; the fixed width keeps stamps in order when
        ' sorted as text.
        Return syear & "-" & smonth & "-" & sdate & " " & shour & ":" & sminute & ":" & ssecond
    End Function

End Module
