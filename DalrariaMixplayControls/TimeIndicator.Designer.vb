Partial Public Class TimeIndicator
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DateLabel As System.Windows.Forms.Label
    Friend WithEvents TimeLabel As System.Windows.Forms.Label
    Friend WithEvents DayOfWeekLabel As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.DateLabel = New System.Windows.Forms.Label
        Me.TimeLabel = New System.Windows.Forms.Label
        Me.DayOfWeekLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'DateLabel
        '
        Me.DateLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DateLabel.AutoSize = True
        Me.DateLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DateLabel.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.DateLabel.ForeColor = System.Drawing.Color.White
        Me.DateLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DateLabel.Location = New System.Drawing.Point(0, 0)
        Me.DateLabel.Name = "DateLabel"
        Me.DateLabel.Size = New System.Drawing.Size(99, 17)
        Me.DateLabel.TabIndex = 21
        Me.DateLabel.Text = "24 марта 2005"
        '
        'TimeLabel
        '
        Me.TimeLabel.AutoSize = True
        Me.TimeLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.TimeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.TimeLabel.ForeColor = System.Drawing.Color.White
        Me.TimeLabel.Location = New System.Drawing.Point(0, 32)
        Me.TimeLabel.Name = "TimeLabel"
        Me.TimeLabel.Size = New System.Drawing.Size(50, 16)
        Me.TimeLabel.TabIndex = 29
        Me.TimeLabel.Text = "00:00:00"
        '
        'DayOfWeekLabel
        '
        Me.DayOfWeekLabel.AutoSize = True
        Me.DayOfWeekLabel.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.DayOfWeekLabel.ForeColor = System.Drawing.Color.AliceBlue
        Me.DayOfWeekLabel.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.DayOfWeekLabel.Location = New System.Drawing.Point(0, 16)
        Me.DayOfWeekLabel.Name = "DayOfWeekLabel"
        Me.DayOfWeekLabel.Size = New System.Drawing.Size(46, 16)
        Me.DayOfWeekLabel.TabIndex = 28
        Me.DayOfWeekLabel.Text = "суббота"
        '
        'TimeIndicator
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(127, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(204, Byte), Integer))
        Me.Controls.Add(Me.TimeLabel)
        Me.Controls.Add(Me.DayOfWeekLabel)
        Me.Controls.Add(Me.DateLabel)
        Me.Name = "TimeIndicator"
        Me.Size = New System.Drawing.Size(136, 48)
        Me.ResumeLayout(False)

    End Sub
End Class
