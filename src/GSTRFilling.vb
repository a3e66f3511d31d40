''' <summary>
''' After KillExcelProcess, builds an .xls output path from RName, FDate and TDate, plus a template
''' path.
''' </summary>
Module GSTRFilling
    Dim RName, FDate, TDate

    Sub Fill_GSTR3B()
        KillExcelProcess()
        Dim DestName As String = ApplPath + "ExportedFile\" + RName + "_" + FDate + "_" + TDate + ".xls"
        Dim OriginalPath As String = ApplPath & "GovtForms\GSTR3B.xlsx"
    End Sub
End Module
