' Declares a Windows Forms window class, usable only within its assembly, adding no members.
Imports UserData_NET
Imports System.Windows.Forms


Friend Class frmConicalTransition
    Inherits System.Windows.Forms.Form

End Class
