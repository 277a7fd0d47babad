Public Class CtrlTemp
    Inherits System.Windows.Forms.Form
End Class
