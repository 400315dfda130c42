Imports System.IO.Path
Imports System.EventArgs
Imports System.Object
Partial Public Class Manager
    Inherits System.Windows.Forms.Form

End Class
