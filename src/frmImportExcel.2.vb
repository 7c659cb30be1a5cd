Partial Public Class frmImportExcel
    Inherits System.Windows.Forms.Form

End Class
