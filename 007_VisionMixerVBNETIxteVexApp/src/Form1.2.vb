Option Strict Off
Option Explicit On

Partial Public Class Form1
    Inherits System.Windows.Forms.Form
#Region "Form Controls"
#End Region
End Class
