Partial Class F3NCorretagem_2
    Inherits System.Windows.Forms.Form

End Class
