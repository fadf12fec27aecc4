Partial Class TaskForm
    Inherits System.Windows.Forms.Form

End Class
