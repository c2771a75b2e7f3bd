Imports System.Data.SqlClient
Imports BCcomplement.Fundamentos


Partial Public Class F1Principal
    Inherits System.Windows.Forms.Form

#Region "Auto generate Declares"
#End Region
End Class
