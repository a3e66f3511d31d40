''' <summary>
''' Password maker of the licence screens. MainForm.UpdateFirstTimeSoftware calls MakePassword with
''' the processor ID and a seed and puts the result in TextBox1, which MainForm_Load then overwrites
''' with the franchise name. This program makes no key from the hardware ID, so MakePassword gives
''' back an empty text, which no licence check accepts.
''' </summary>
Public Class Encryption

    Public Shared Function MakePassword(ByVal HardwareID As String, ByVal Seed As Integer) As String
        Return ""
    End Function

End Class
