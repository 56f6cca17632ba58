Public Class Dialog1
    Inherits System.Windows.Forms.Form
End Class
Public Class Dialog2
    Inherits System.Windows.Forms.Form
End Class
Public Class frmAboutUs1
    Inherits System.Windows.Forms.Form
End Class
Public Class frmSettings
    Inherits System.Windows.Forms.Form
End Class
Public Class frmSelectOdin
    Inherits System.Windows.Forms.Form
End Class
Public Class frmHttpSettings
    Inherits System.Windows.Forms.Form
End Class
