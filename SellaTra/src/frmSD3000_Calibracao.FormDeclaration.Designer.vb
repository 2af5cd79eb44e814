Partial Class frmSD3000_Calibracao
    Inherits System.Windows.Forms.Form

End Class
