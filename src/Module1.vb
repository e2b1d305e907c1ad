''' <summary>
''' Holds state shared across the app: login fields, the version, an AppPath helper and two record
''' layouts. frmItems reads LoginID, LoginCountNumber and DTStarted for every item line it saves, so
''' they must be set before items are scanned.
''' </summary>
Module Module1

    Public Function AppPath() As String
        Dim ret As String
        Dim app As System.Reflection.Assembly = _
         System.Reflection.Assembly.GetCallingAssembly()
        ret = System.IO.Path.GetDirectoryName(app.GetName().CodeBase)
        ' The trailing backslash lets callers append a file name directly.
        If Not ret.EndsWith("\") Then ret += "\"
        Return ret
    End Function
    Public Structure ScanDataStruct
        Public loginId As String
        Public LoginCountNumber As String
        Public DTStarted As String
        Public AreaNumber As String
        Public ItemCode As String
    End Structure


    Public Structure CompareStruct
        Public Branch As String
        Public Location As String
        Public Barcode As String
        Public Qty_A As Long
        Public Qty_B As Long
        Public Count_A_Date As String
    End Structure


    Public AppVersion As New Version(1, 0, 5)
    Public LoginID As String
    Public LoginCountNumber As String
    Public DTStarted As String

End Module
