Partial Class DialogEmoji
    Inherits System.Windows.Forms.Form

End Class
