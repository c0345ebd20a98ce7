Option Strict Off
Option Explicit On 

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

End Class
