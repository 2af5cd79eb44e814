Partial Class frmXM152_Calibracao
    Inherits System.Windows.Forms.Form

End Class
