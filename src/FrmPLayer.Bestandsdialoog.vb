' Windows Forms form part declaring a menu item and an open-file dialog.
Partial Public Class FrmPLayer
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Friend WithEvents mnBeldeRex As System.Windows.Forms.MenuItem
    ''' <summary>
    ''' WithEvents lets Handles clauses bind methods to this dialog's events.
    ''' </summary>
    Private WithEvents OFD As System.Windows.Forms.OpenFileDialog
#End Region

End Class
