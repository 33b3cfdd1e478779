Imports AxWMPLib
Imports SortRoutines
Imports Dalraria.Mixplay.Controls
Imports Dalraria.Mixplay.Mpa

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

End Class
