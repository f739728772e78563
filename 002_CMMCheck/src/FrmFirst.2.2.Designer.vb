Partial Class FrmFirst
    Inherits System.Windows.Forms.Form

End Class
