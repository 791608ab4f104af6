<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDCalendar
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.TimerClock = New System.Windows.Forms.Timer(Me.components)
        Me.btnPrefs = New System.Windows.Forms.Button
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar
        Me.SuspendLayout()
        '
        'TimerClock
        '
        Me.TimerClock.Interval = 200
        '
        'btnPrefs
        '
        Me.btnPrefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnPrefs.Location = New System.Drawing.Point(75, 190)
        Me.btnPrefs.Name = "btnPrefs"
        Me.btnPrefs.Size = New System.Drawing.Size(87, 23)
        Me.btnPrefs.TabIndex = 1
        Me.btnPrefs.Text = "&Preferences"
        Me.btnPrefs.UseVisualStyleBackColor = True
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(-1, -9)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.ShowToday = False
        Me.MonthCalendar.TabIndex = 2
        '
        'FormDCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(225, 142)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Controls.Add(Me.btnPrefs)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FormDCalendar"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerClock As System.Windows.Forms.Timer
    Friend WithEvents btnPrefs As System.Windows.Forms.Button
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar

End Class
