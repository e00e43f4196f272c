Partial Public Class START
    Inherits System.Windows.Forms.Form

#Region "START (Paneldaten)"

#Region "Panels"

#End Region

#End Region


End Class
