<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDClockCalendar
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormDClockCalendar))
        Me.TimerClock = New System.Windows.Forms.Timer(Me.components)
        Me.btnPrefs = New System.Windows.Forms.Button()
        Me.MonthCalendar = New System.Windows.Forms.MonthCalendar()
        Me.txtClock = New System.Windows.Forms.TextBox()
        Me.btnShowHide = New System.Windows.Forms.Button()
        Me.SuspendLayout
        '
        'TimerClock
        '
        Me.TimerClock.Interval = 500
        '
        'btnPrefs
        '
        Me.btnPrefs.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.btnPrefs.Location = New System.Drawing.Point(160, 1)
        Me.btnPrefs.Name = "btnPrefs"
        Me.btnPrefs.Size = New System.Drawing.Size(51, 36)
        Me.btnPrefs.TabIndex = 1
        Me.btnPrefs.Text = "&Options"
        Me.btnPrefs.UseVisualStyleBackColor = true
        '
        'MonthCalendar
        '
        Me.MonthCalendar.Location = New System.Drawing.Point(1, 30)
        Me.MonthCalendar.Name = "MonthCalendar"
        Me.MonthCalendar.ShowToday = false
        Me.MonthCalendar.TabIndex = 2
        Me.MonthCalendar.TabStop = false
        '
        'txtClock
        '
        Me.txtClock.BackColor = System.Drawing.Color.Black
        Me.txtClock.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtClock.Font = New System.Drawing.Font("Arial Rounded MT Bold", 16!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtClock.ForeColor = System.Drawing.Color.LawnGreen
        Me.txtClock.Location = New System.Drawing.Point(2, 2)
        Me.txtClock.Name = "txtClock"
        Me.txtClock.Size = New System.Drawing.Size(158, 32)
        Me.txtClock.TabIndex = 3
        Me.txtClock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnShowHide
        '
        Me.btnShowHide.Font = New System.Drawing.Font("Wingdings", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2,Byte))
        Me.btnShowHide.Location = New System.Drawing.Point(210, 1)
        Me.btnShowHide.Margin = New System.Windows.Forms.Padding(0)
        Me.btnShowHide.Name = "btnShowHide"
        Me.btnShowHide.Size = New System.Drawing.Size(18, 36)
        Me.btnShowHide.TabIndex = 4
        Me.btnShowHide.Text = "^"
        Me.btnShowHide.UseVisualStyleBackColor = true
        '
        'FormDClockCalendar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(229, 184)
        Me.Controls.Add(Me.btnShowHide)
        Me.Controls.Add(Me.btnPrefs)
        Me.Controls.Add(Me.txtClock)
        Me.Controls.Add(Me.MonthCalendar)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "FormDClockCalendar"
        Me.ShowInTaskbar = false
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents TimerClock As System.Windows.Forms.Timer
    Friend WithEvents btnPrefs As System.Windows.Forms.Button
    Friend WithEvents MonthCalendar As System.Windows.Forms.MonthCalendar
    Friend WithEvents txtClock As System.Windows.Forms.TextBox
    Friend WithEvents btnShowHide As System.Windows.Forms.Button

End Class
