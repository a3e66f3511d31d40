' A plain stand-in for the winspool raw-printing helper (OpenPrinter/WritePrinter), written for this
' program: it hands the file or text to the CUPS queue of that name through the lp command.

Public Class RawPrinterHelper
    Public Shared Function SendFileToPrinter(ByVal szPrinterName As String, ByVal szFileName As String) As Boolean
        Try
            Dim p As Process = Process.Start("lp", "-d """ & szPrinterName & """ -o raw """ & szFileName & """")
            p.WaitForExit()
            Return p.ExitCode = 0
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Shared Function SendStringToPrinter(ByVal szPrinterName As String, ByVal szString As String) As Boolean
        Dim f As String = IO.Path.GetTempFileName()
        IO.File.WriteAllText(f, szString)
        Return SendFileToPrinter(szPrinterName, f)
    End Function
End Class
