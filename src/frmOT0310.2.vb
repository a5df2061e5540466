Partial Class frmOT0310
    Inherits System.Windows.Forms.Form

End Class
