#Region "   Imports"
Imports System.Data.OleDb
Imports AxWMPLib
#End Region

Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form

#Region "     (GUI) Windows Designer Generated Code"
#End Region

End Class
