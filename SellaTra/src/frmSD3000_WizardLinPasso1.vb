''' <summary>
''' Declares a public class whose body here adds no members or behaviour.
''' </summary>
Public Class frmSD3000_WizardLinPasso1

End Class
