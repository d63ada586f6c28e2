Partial Public Class mainwindow
    Inherits Form

End Class
