Partial Class FrmRiconNew
    Inherits System.Windows.Forms.Form

End Class
