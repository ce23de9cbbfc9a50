Imports System.Management
Imports System.Drawing.Drawing2D
Imports Microsoft.DirectX
Imports Microsoft.DirectX.DirectSound
Imports System.IO.Ports
Imports System.Windows.Forms.ComboBox
Imports System.Windows.Forms.ComboBox.ObjectCollection
Imports System

Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

End Class
