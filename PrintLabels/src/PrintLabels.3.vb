Partial Public Class PrintLabels
    Inherits DisplayWin.DisplayWin
End Class
