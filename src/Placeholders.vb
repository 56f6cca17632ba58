Public Class frmTemplate
    Inherits System.Windows.Forms.Form
End Class
Public Class frmClientScript
    Inherits System.Windows.Forms.Form
End Class
Public Class frmItem
    Inherits System.Windows.Forms.Form
End Class
Public Class frmFormulaItem
    Inherits System.Windows.Forms.Form
End Class
Public Class frmClientAutoReply
    Inherits System.Windows.Forms.Form
End Class
