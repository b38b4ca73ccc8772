''' <summary>
''' Holds the startup folder, trading-client folder and file names that the form's path helpers
''' combine.
''' </summary>
Public Module Comn
    Public AppStartupDir As String = ".\"
    Public Const DirTradeTDX As String = ".\"
    Public Const FileTradeTDXQSLB As String = "QSLB.txt"
    Public Const FileTradeTDXConn As String = "Connect.cfg"
    Public Const FileTradeTDX As String = "Tc.exe"
End Module
