''' <summary>
''' The DX-callbook rebuild is not in this commit: FormMm.15.vb only closes this form on the
''' "Other-Rebuild-DxCb" return, and no button opens it.
''' </summary>
Public Class FormNuDx
    Inherits System.Windows.Forms.Form
End Class
