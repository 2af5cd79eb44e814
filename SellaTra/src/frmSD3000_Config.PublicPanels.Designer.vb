Partial Class frmSD3000_Config
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This panel is Public while most controls are Friend. Narrowing it can break references from
    ''' outside the assembly.
    ''' </summary>
    Public WithEvents Panel2 As System.Windows.Forms.Panel
    Public WithEvents Panel3 As System.Windows.Forms.Panel

End Class
