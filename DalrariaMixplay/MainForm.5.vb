Imports Microsoft.Win32
Imports System.IO.File
Imports System.ComponentModel
Imports System.Drawing.Imaging
Imports Dalraria.Mixplay.Controls

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
