<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Profile_Creator
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Profile_Creator))
        Me.GB_Par = New System.Windows.Forms.GroupBox()
        Me.TB_Section = New System.Windows.Forms.TextBox()
        Me.TB_EurStand = New System.Windows.Forms.TextBox()
        Me.TB_SteelGrade = New System.Windows.Forms.TextBox()
        Me.L_Section = New System.Windows.Forms.Label()
        Me.L_EurStand = New System.Windows.Forms.Label()
        Me.L_SteelGrade = New System.Windows.Forms.Label()
        Me.GB_Geochar = New System.Windows.Forms.GroupBox()
        Me.TB_5 = New System.Windows.Forms.TextBox()
        Me.TB_4 = New System.Windows.Forms.TextBox()
        Me.TB_3 = New System.Windows.Forms.TextBox()
        Me.TB_2 = New System.Windows.Forms.TextBox()
        Me.L_1 = New System.Windows.Forms.Label()
        Me.TB_1 = New System.Windows.Forms.TextBox()
        Me.L_2 = New System.Windows.Forms.Label()
        Me.PictureBox = New System.Windows.Forms.PictureBox()
        Me.B_Validate = New System.Windows.Forms.Button()
        Me.B_Cancel = New System.Windows.Forms.Button()
        Me.RTB_4 = New System.Windows.Forms.RichTextBox()
        Me.RTB_5 = New System.Windows.Forms.RichTextBox()
        Me.RTB_3 = New System.Windows.Forms.RichTextBox()
        Me.GB_Par.SuspendLayout()
        Me.GB_Geochar.SuspendLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GB_Par
        '
        Me.GB_Par.Controls.Add(Me.TB_Section)
        Me.GB_Par.Controls.Add(Me.TB_EurStand)
        Me.GB_Par.Controls.Add(Me.TB_SteelGrade)
        Me.GB_Par.Controls.Add(Me.L_Section)
        Me.GB_Par.Controls.Add(Me.L_EurStand)
        Me.GB_Par.Controls.Add(Me.L_SteelGrade)
        Me.GB_Par.Location = New System.Drawing.Point(12, 12)
        Me.GB_Par.Name = "GB_Par"
        Me.GB_Par.Size = New System.Drawing.Size(241, 108)
        Me.GB_Par.TabIndex = 0
        Me.GB_Par.TabStop = False
        Me.GB_Par.Text = "Parameters"
        '
        'TB_Section
        '
        Me.TB_Section.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TB_Section.Enabled = False
        Me.TB_Section.Location = New System.Drawing.Point(171, 77)
        Me.TB_Section.Name = "TB_Section"
        Me.TB_Section.Size = New System.Drawing.Size(64, 20)
        Me.TB_Section.TabIndex = 5
        '
        'TB_EurStand
        '
        Me.TB_EurStand.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TB_EurStand.Enabled = False
        Me.TB_EurStand.Location = New System.Drawing.Point(171, 50)
        Me.TB_EurStand.Name = "TB_EurStand"
        Me.TB_EurStand.Size = New System.Drawing.Size(64, 20)
        Me.TB_EurStand.TabIndex = 4
        '
        'TB_SteelGrade
        '
        Me.TB_SteelGrade.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.TB_SteelGrade.Enabled = False
        Me.TB_SteelGrade.Location = New System.Drawing.Point(171, 22)
        Me.TB_SteelGrade.Name = "TB_SteelGrade"
        Me.TB_SteelGrade.Size = New System.Drawing.Size(64, 20)
        Me.TB_SteelGrade.TabIndex = 3
        '
        'L_Section
        '
        Me.L_Section.AutoSize = True
        Me.L_Section.Location = New System.Drawing.Point(6, 80)
        Me.L_Section.Name = "L_Section"
        Me.L_Section.Size = New System.Drawing.Size(43, 13)
        Me.L_Section.TabIndex = 2
        Me.L_Section.Text = "Section"
        '
        'L_EurStand
        '
        Me.L_EurStand.AutoSize = True
        Me.L_EurStand.Location = New System.Drawing.Point(6, 53)
        Me.L_EurStand.Name = "L_EurStand"
        Me.L_EurStand.Size = New System.Drawing.Size(97, 13)
        Me.L_EurStand.TabIndex = 1
        Me.L_EurStand.Text = "European standard"
        '
        'L_SteelGrade
        '
        Me.L_SteelGrade.AutoSize = True
        Me.L_SteelGrade.Location = New System.Drawing.Point(6, 25)
        Me.L_SteelGrade.Name = "L_SteelGrade"
        Me.L_SteelGrade.Size = New System.Drawing.Size(61, 13)
        Me.L_SteelGrade.TabIndex = 0
        Me.L_SteelGrade.Text = "Steel grade"
        '
        'GB_Geochar
        '
        Me.GB_Geochar.Controls.Add(Me.RTB_3)
        Me.GB_Geochar.Controls.Add(Me.RTB_5)
        Me.GB_Geochar.Controls.Add(Me.RTB_4)
        Me.GB_Geochar.Controls.Add(Me.TB_5)
        Me.GB_Geochar.Controls.Add(Me.TB_4)
        Me.GB_Geochar.Controls.Add(Me.TB_3)
        Me.GB_Geochar.Controls.Add(Me.TB_2)
        Me.GB_Geochar.Controls.Add(Me.L_1)
        Me.GB_Geochar.Controls.Add(Me.TB_1)
        Me.GB_Geochar.Controls.Add(Me.L_2)
        Me.GB_Geochar.Location = New System.Drawing.Point(12, 126)
        Me.GB_Geochar.Name = "GB_Geochar"
        Me.GB_Geochar.Size = New System.Drawing.Size(241, 164)
        Me.GB_Geochar.TabIndex = 1
        Me.GB_Geochar.TabStop = False
        Me.GB_Geochar.Text = "Geometric characteristics"
        '
        'TB_5
        '
        Me.TB_5.BackColor = System.Drawing.SystemColors.Window
        Me.TB_5.Location = New System.Drawing.Point(171, 133)
        Me.TB_5.Name = "TB_5"
        Me.TB_5.Size = New System.Drawing.Size(64, 20)
        Me.TB_5.TabIndex = 15
        '
        'TB_4
        '
        Me.TB_4.BackColor = System.Drawing.SystemColors.Window
        Me.TB_4.Location = New System.Drawing.Point(171, 107)
        Me.TB_4.Name = "TB_4"
        Me.TB_4.Size = New System.Drawing.Size(64, 20)
        Me.TB_4.TabIndex = 11
        '
        'TB_3
        '
        Me.TB_3.BackColor = System.Drawing.SystemColors.Window
        Me.TB_3.Location = New System.Drawing.Point(171, 81)
        Me.TB_3.Name = "TB_3"
        Me.TB_3.Size = New System.Drawing.Size(64, 20)
        Me.TB_3.TabIndex = 8
        '
        'TB_2
        '
        Me.TB_2.BackColor = System.Drawing.SystemColors.Window
        Me.TB_2.Location = New System.Drawing.Point(171, 54)
        Me.TB_2.Name = "TB_2"
        Me.TB_2.Size = New System.Drawing.Size(64, 20)
        Me.TB_2.TabIndex = 7
        '
        'L_1
        '
        Me.L_1.AutoSize = True
        Me.L_1.Location = New System.Drawing.Point(6, 29)
        Me.L_1.Name = "L_1"
        Me.L_1.Size = New System.Drawing.Size(77, 13)
        Me.L_1.TabIndex = 6
        Me.L_1.Text = "External height"
        '
        'TB_1
        '
        Me.TB_1.BackColor = System.Drawing.SystemColors.Window
        Me.TB_1.Location = New System.Drawing.Point(171, 26)
        Me.TB_1.Name = "TB_1"
        Me.TB_1.Size = New System.Drawing.Size(64, 20)
        Me.TB_1.TabIndex = 6
        '
        'L_2
        '
        Me.L_2.AutoSize = True
        Me.L_2.Location = New System.Drawing.Point(6, 57)
        Me.L_2.Name = "L_2"
        Me.L_2.Size = New System.Drawing.Size(73, 13)
        Me.L_2.TabIndex = 7
        Me.L_2.Text = "External width"
        '
        'PictureBox
        '
        Me.PictureBox.Location = New System.Drawing.Point(259, 12)
        Me.PictureBox.Name = "PictureBox"
        Me.PictureBox.Size = New System.Drawing.Size(268, 249)
        Me.PictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox.TabIndex = 2
        Me.PictureBox.TabStop = False
        '
        'B_Validate
        '
        Me.B_Validate.Location = New System.Drawing.Point(309, 267)
        Me.B_Validate.Name = "B_Validate"
        Me.B_Validate.Size = New System.Drawing.Size(75, 23)
        Me.B_Validate.TabIndex = 3
        Me.B_Validate.Text = "Validate"
        Me.B_Validate.UseVisualStyleBackColor = True
        '
        'B_Cancel
        '
        Me.B_Cancel.Location = New System.Drawing.Point(409, 267)
        Me.B_Cancel.Name = "B_Cancel"
        Me.B_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.B_Cancel.TabIndex = 4
        Me.B_Cancel.Text = "Cancel"
        Me.B_Cancel.UseVisualStyleBackColor = True
        '
        'RTB_4
        '
        Me.RTB_4.BackColor = System.Drawing.SystemColors.Menu
        Me.RTB_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_4.Location = New System.Drawing.Point(9, 110)
        Me.RTB_4.Name = "RTB_4"
        Me.RTB_4.ReadOnly = True
        Me.RTB_4.Size = New System.Drawing.Size(159, 21)
        Me.RTB_4.TabIndex = 17
        Me.RTB_4.Text = "RTB_4"
        '
        'RTB_5
        '
        Me.RTB_5.BackColor = System.Drawing.SystemColors.Menu
        Me.RTB_5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_5.Location = New System.Drawing.Point(9, 136)
        Me.RTB_5.Name = "RTB_5"
        Me.RTB_5.ReadOnly = True
        Me.RTB_5.Size = New System.Drawing.Size(159, 21)
        Me.RTB_5.TabIndex = 18
        Me.RTB_5.Text = "RTB_5"
        '
        'RTB_3
        '
        Me.RTB_3.BackColor = System.Drawing.SystemColors.Menu
        Me.RTB_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_3.Location = New System.Drawing.Point(9, 84)
        Me.RTB_3.Name = "RTB_3"
        Me.RTB_3.ReadOnly = True
        Me.RTB_3.Size = New System.Drawing.Size(159, 21)
        Me.RTB_3.TabIndex = 19
        Me.RTB_3.Text = "RTB_3"
        '
        'Profile_Creator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(539, 298)
        Me.Controls.Add(Me.B_Cancel)
        Me.Controls.Add(Me.B_Validate)
        Me.Controls.Add(Me.PictureBox)
        Me.Controls.Add(Me.GB_Geochar)
        Me.Controls.Add(Me.GB_Par)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Profile_Creator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Profile Creator"
        Me.GB_Par.ResumeLayout(False)
        Me.GB_Par.PerformLayout()
        Me.GB_Geochar.ResumeLayout(False)
        Me.GB_Geochar.PerformLayout()
        CType(Me.PictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GB_Par As GroupBox
    Friend WithEvents L_Section As Label
    Friend WithEvents L_EurStand As Label
    Friend WithEvents L_SteelGrade As Label
    Friend WithEvents TB_Section As TextBox
    Friend WithEvents TB_EurStand As TextBox
    Friend WithEvents TB_SteelGrade As TextBox
    Friend WithEvents GB_Geochar As GroupBox
    Friend WithEvents TB_3 As TextBox
    Friend WithEvents TB_2 As TextBox
    Friend WithEvents L_1 As Label
    Friend WithEvents TB_1 As TextBox
    Friend WithEvents L_2 As Label
    Friend WithEvents TB_4 As TextBox
    Friend WithEvents PictureBox As PictureBox
    Friend WithEvents B_Validate As Button
    Friend WithEvents TB_5 As TextBox
    Friend WithEvents B_Cancel As Button
    Friend WithEvents RTB_4 As RichTextBox
    Friend WithEvents RTB_5 As RichTextBox
    Friend WithEvents RTB_3 As RichTextBox
End Class
