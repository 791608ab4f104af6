<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormDCalendarPrefs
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
        Me.btnSave = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.cmbFont = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtClock = New System.Windows.Forms.TextBox()
        Me.txtColorGreen = New System.Windows.Forms.TextBox()
        Me.txtColorRed = New System.Windows.Forms.TextBox()
        Me.txtColorWhite = New System.Windows.Forms.TextBox()
        Me.txtColorBlack = New System.Windows.Forms.TextBox()
        Me.txtColorYellow = New System.Windows.Forms.TextBox()
        Me.txtBGColorDkRed = New System.Windows.Forms.TextBox()
        Me.txtBGColorGrey = New System.Windows.Forms.TextBox()
        Me.txtBGColorBlack = New System.Windows.Forms.TextBox()
        Me.txtBGColorWhite = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbtn24Hour = New System.Windows.Forms.RadioButton()
        Me.rbtn12Hour = New System.Windows.Forms.RadioButton()
        Me.chkSeconds = New System.Windows.Forms.CheckBox()
        Me.TimerPrefs = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnSave.Location = New System.Drawing.Point(248, 149)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(64, 23)
        Me.btnSave.TabIndex = 0
        Me.btnSave.Text = "Save"
        Me.btnSave.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(317, 149)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(64, 23)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'cmbFont
        '
        Me.cmbFont.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmbFont.FormattingEnabled = True
        Me.cmbFont.Items.AddRange(New Object() {"Arial", "Arial Rounded MT Bold", "Microsoft Sans Serif", "Times New Roman", "Verdana"})
        Me.cmbFont.Location = New System.Drawing.Point(26, 70)
        Me.cmbFont.Name = "cmbFont"
        Me.cmbFont.Size = New System.Drawing.Size(185, 21)
        Me.cmbFont.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(26, 55)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Font Face"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(23, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Font ForeColor (Click a box)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(214, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Clock BackColor (Click a box)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(214, 2)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(45, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Preview"
        '
        'txtClock
        '
        Me.txtClock.BackColor = System.Drawing.Color.Black
        Me.txtClock.Font = New System.Drawing.Font("Arial Rounded MT Bold", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtClock.ForeColor = System.Drawing.Color.LawnGreen
        Me.txtClock.Location = New System.Drawing.Point(217, 17)
        Me.txtClock.Name = "txtClock"
        Me.txtClock.Size = New System.Drawing.Size(164, 35)
        Me.txtClock.TabIndex = 7
        Me.txtClock.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtColorGreen
        '
        Me.txtColorGreen.BackColor = System.Drawing.Color.Lime
        Me.txtColorGreen.Location = New System.Drawing.Point(26, 115)
        Me.txtColorGreen.Name = "txtColorGreen"
        Me.txtColorGreen.Size = New System.Drawing.Size(25, 20)
        Me.txtColorGreen.TabIndex = 8
        '
        'txtColorRed
        '
        Me.txtColorRed.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.txtColorRed.Location = New System.Drawing.Point(56, 115)
        Me.txtColorRed.Name = "txtColorRed"
        Me.txtColorRed.Size = New System.Drawing.Size(25, 20)
        Me.txtColorRed.TabIndex = 9
        '
        'txtColorWhite
        '
        Me.txtColorWhite.BackColor = System.Drawing.Color.White
        Me.txtColorWhite.Location = New System.Drawing.Point(86, 115)
        Me.txtColorWhite.Name = "txtColorWhite"
        Me.txtColorWhite.Size = New System.Drawing.Size(25, 20)
        Me.txtColorWhite.TabIndex = 10
        '
        'txtColorBlack
        '
        Me.txtColorBlack.BackColor = System.Drawing.Color.Black
        Me.txtColorBlack.Location = New System.Drawing.Point(116, 115)
        Me.txtColorBlack.Name = "txtColorBlack"
        Me.txtColorBlack.Size = New System.Drawing.Size(25, 20)
        Me.txtColorBlack.TabIndex = 11
        '
        'txtColorYellow
        '
        Me.txtColorYellow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.txtColorYellow.Location = New System.Drawing.Point(146, 115)
        Me.txtColorYellow.Name = "txtColorYellow"
        Me.txtColorYellow.Size = New System.Drawing.Size(25, 20)
        Me.txtColorYellow.TabIndex = 12
        '
        'txtBGColorDkRed
        '
        Me.txtBGColorDkRed.BackColor = System.Drawing.Color.Maroon
        Me.txtBGColorDkRed.Location = New System.Drawing.Point(307, 115)
        Me.txtBGColorDkRed.Name = "txtBGColorDkRed"
        Me.txtBGColorDkRed.Size = New System.Drawing.Size(25, 20)
        Me.txtBGColorDkRed.TabIndex = 16
        '
        'txtBGColorGrey
        '
        Me.txtBGColorGrey.BackColor = System.Drawing.Color.Gray
        Me.txtBGColorGrey.Location = New System.Drawing.Point(277, 115)
        Me.txtBGColorGrey.Name = "txtBGColorGrey"
        Me.txtBGColorGrey.Size = New System.Drawing.Size(25, 20)
        Me.txtBGColorGrey.TabIndex = 15
        '
        'txtBGColorBlack
        '
        Me.txtBGColorBlack.BackColor = System.Drawing.Color.Black
        Me.txtBGColorBlack.Location = New System.Drawing.Point(247, 115)
        Me.txtBGColorBlack.Name = "txtBGColorBlack"
        Me.txtBGColorBlack.Size = New System.Drawing.Size(25, 20)
        Me.txtBGColorBlack.TabIndex = 14
        '
        'txtBGColorWhite
        '
        Me.txtBGColorWhite.BackColor = System.Drawing.Color.White
        Me.txtBGColorWhite.Location = New System.Drawing.Point(217, 115)
        Me.txtBGColorWhite.Name = "txtBGColorWhite"
        Me.txtBGColorWhite.Size = New System.Drawing.Size(25, 20)
        Me.txtBGColorWhite.TabIndex = 13
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbtn24Hour)
        Me.GroupBox1.Controls.Add(Me.rbtn12Hour)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(26, 10)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(185, 42)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Time Mode"
        '
        'rbtn24Hour
        '
        Me.rbtn24Hour.AutoSize = True
        Me.rbtn24Hour.Location = New System.Drawing.Point(116, 16)
        Me.rbtn24Hour.Name = "rbtn24Hour"
        Me.rbtn24Hour.Size = New System.Drawing.Size(63, 17)
        Me.rbtn24Hour.TabIndex = 2
        Me.rbtn24Hour.Text = "24 Hour"
        Me.rbtn24Hour.UseVisualStyleBackColor = True
        '
        'rbtn12Hour
        '
        Me.rbtn12Hour.AutoSize = True
        Me.rbtn12Hour.Checked = True
        Me.rbtn12Hour.Location = New System.Drawing.Point(7, 16)
        Me.rbtn12Hour.Name = "rbtn12Hour"
        Me.rbtn12Hour.Size = New System.Drawing.Size(103, 17)
        Me.rbtn12Hour.TabIndex = 1
        Me.rbtn12Hour.TabStop = True
        Me.rbtn12Hour.Text = "12 Hour AM/PM"
        Me.rbtn12Hour.UseVisualStyleBackColor = True
        '
        'chkSeconds
        '
        Me.chkSeconds.AutoSize = True
        Me.chkSeconds.Location = New System.Drawing.Point(221, 72)
        Me.chkSeconds.Name = "chkSeconds"
        Me.chkSeconds.Size = New System.Drawing.Size(98, 17)
        Me.chkSeconds.TabIndex = 18
        Me.chkSeconds.Text = "Show Seconds"
        Me.chkSeconds.UseVisualStyleBackColor = True
        '
        'TimerPrefs
        '
        Me.TimerPrefs.Interval = 200
        '
        'FormDCalendarPrefs
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(404, 192)
        Me.Controls.Add(Me.chkSeconds)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.txtBGColorDkRed)
        Me.Controls.Add(Me.txtBGColorGrey)
        Me.Controls.Add(Me.txtBGColorBlack)
        Me.Controls.Add(Me.txtBGColorWhite)
        Me.Controls.Add(Me.txtColorYellow)
        Me.Controls.Add(Me.txtColorBlack)
        Me.Controls.Add(Me.txtColorWhite)
        Me.Controls.Add(Me.txtColorRed)
        Me.Controls.Add(Me.txtColorGreen)
        Me.Controls.Add(Me.txtClock)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbFont)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnSave)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Name = "FormDCalendarPrefs"
        Me.Text = "D-Calendar Preferences"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cmbFont As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtClock As System.Windows.Forms.TextBox
    Friend WithEvents txtColorGreen As System.Windows.Forms.TextBox
    Friend WithEvents txtColorRed As System.Windows.Forms.TextBox
    Friend WithEvents txtColorWhite As System.Windows.Forms.TextBox
    Friend WithEvents txtColorBlack As System.Windows.Forms.TextBox
    Friend WithEvents txtColorYellow As System.Windows.Forms.TextBox
    Friend WithEvents txtBGColorDkRed As System.Windows.Forms.TextBox
    Friend WithEvents txtBGColorGrey As System.Windows.Forms.TextBox
    Friend WithEvents txtBGColorBlack As System.Windows.Forms.TextBox
    Friend WithEvents txtBGColorWhite As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbtn24Hour As System.Windows.Forms.RadioButton
    Friend WithEvents rbtn12Hour As System.Windows.Forms.RadioButton
    Friend WithEvents chkSeconds As System.Windows.Forms.CheckBox
    Friend WithEvents TimerPrefs As System.Windows.Forms.Timer
End Class
