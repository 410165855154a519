Partial Public Class mainWindow
  Inherits System.Windows.Forms.Form

End Class
