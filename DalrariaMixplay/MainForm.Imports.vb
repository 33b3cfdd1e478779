Option Strict Off
Option Explicit On

Imports System
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports System.Windows.Forms
Imports Microsoft.Win32
Imports Dalraria.Mixplay.Controls
Imports Dalraria.Mixplay.Controls.Forms
Imports Dalraria.Mixplay.Mpa
Imports VB = Microsoft.VisualBasic
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.IO.File
Imports AxWMPLib
Imports SortRoutines
Partial Public Class MainForm
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

#End Region
End Class
