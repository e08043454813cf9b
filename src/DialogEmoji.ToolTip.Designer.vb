Partial Class DialogEmoji
    Inherits System.Windows.Forms.Form

    Public WithEvents ToolTip1 As ToolTip
End Class
