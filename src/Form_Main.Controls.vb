Option Strict On

Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

End Class
