Imports System.Drawing.Bitmap
Imports System.Drawing.Color
Imports System.Drawing.Pen
Imports System.Drawing.Drawing2D
Imports Pocket4000.modBattle

Partial Public Class frmBattle1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
