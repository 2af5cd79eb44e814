Partial Class frmI200_Calibracao
    Inherits System.Windows.Forms.Form

End Class
