Partial Class dlg_BTB
    Inherits System.Windows.Forms.Form

End Class
