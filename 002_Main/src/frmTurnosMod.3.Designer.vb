Partial Class frmTurnosMod
    Inherits Main.frmLinkTableBase

End Class
