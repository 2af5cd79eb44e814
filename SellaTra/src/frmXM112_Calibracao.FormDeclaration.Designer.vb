Partial Class frmXM112_Calibracao
    Inherits System.Windows.Forms.Form

End Class
