Partial Public Class FormMain
    Inherits Form

End Class
