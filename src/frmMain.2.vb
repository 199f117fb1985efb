Imports CYTANOR.ControlLibrary
Imports CYTANOR.Shapes
Imports System.Security.Cryptography

Partial Public Class frmMain
  Inherits System.Windows.Forms.Form

End Class
