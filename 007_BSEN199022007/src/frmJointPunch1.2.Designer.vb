Partial Class frmJointPunch1
    Inherits System.Windows.Forms.Form

End Class
