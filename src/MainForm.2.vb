Partial Public Class MainForm

    Inherits System.Windows.Forms.Form

End Class
