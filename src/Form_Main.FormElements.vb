Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

#Region "Form Elements"
#End Region
End Class
