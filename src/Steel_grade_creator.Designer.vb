<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Steel_grade_creator
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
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

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.  
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Steel_grade_creator))
        Me.GB_Ductility = New System.Windows.Forms.GroupBox()
        Me.RTB_fu = New System.Windows.Forms.RichTextBox()
        Me.RTB_fy = New System.Windows.Forms.RichTextBox()
        Me.TB_fu = New System.Windows.Forms.TextBox()
        Me.TB_fy = New System.Windows.Forms.TextBox()
        Me.B_Validate = New System.Windows.Forms.Button()
        Me.B_Cancel = New System.Windows.Forms.Button()
        Me.GB_Ductility.SuspendLayout()
        Me.SuspendLayout()
        '
        'GB_Ductility
        '
        Me.GB_Ductility.Controls.Add(Me.RTB_fu)
        Me.GB_Ductility.Controls.Add(Me.RTB_fy)
        Me.GB_Ductility.Controls.Add(Me.TB_fu)
        Me.GB_Ductility.Controls.Add(Me.TB_fy)
        Me.GB_Ductility.Location = New System.Drawing.Point(12, 12)
        Me.GB_Ductility.Name = "GB_Ductility"
        Me.GB_Ductility.Size = New System.Drawing.Size(152, 98)
        Me.GB_Ductility.TabIndex = 0
        Me.GB_Ductility.TabStop = False
        Me.GB_Ductility.Text = "Ductility"
        '
        'RTB_fu
        '
        Me.RTB_fu.BackColor = System.Drawing.SystemColors.Menu
        Me.RTB_fu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_fu.Location = New System.Drawing.Point(6, 59)
        Me.RTB_fu.Name = "RTB_fu"
        Me.RTB_fu.ReadOnly = True
        Me.RTB_fu.Size = New System.Drawing.Size(61, 28)
        Me.RTB_fu.TabIndex = 4
        Me.RTB_fu.Text = ""
        '
        'RTB_fy
        '
        Me.RTB_fy.BackColor = System.Drawing.SystemColors.Menu
        Me.RTB_fy.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_fy.Location = New System.Drawing.Point(6, 27)
        Me.RTB_fy.Name = "RTB_fy"
        Me.RTB_fy.ReadOnly = True
        Me.RTB_fy.Size = New System.Drawing.Size(61, 30)
        Me.RTB_fy.TabIndex = 3
        Me.RTB_fy.Text = ""
        '
        'TB_fu
        '
        Me.TB_fu.Location = New System.Drawing.Point(73, 59)
        Me.TB_fu.Name = "TB_fu"
        Me.TB_fu.Size = New System.Drawing.Size(66, 20)
        Me.TB_fu.TabIndex = 1
        '
        'TB_fy
        '
        Me.TB_fy.Location = New System.Drawing.Point(73, 27)
        Me.TB_fy.Name = "TB_fy"
        Me.TB_fy.Size = New System.Drawing.Size(66, 20)
        Me.TB_fy.TabIndex = 0
        '
        'B_Validate
        '
        Me.B_Validate.Location = New System.Drawing.Point(170, 17)
        Me.B_Validate.Name = "B_Validate"
        Me.B_Validate.Size = New System.Drawing.Size(75, 23)
        Me.B_Validate.TabIndex = 1
        Me.B_Validate.Text = "Validate"
        Me.B_Validate.UseVisualStyleBackColor = True
        '
        'B_Cancel
        '
        Me.B_Cancel.Location = New System.Drawing.Point(170, 46)
        Me.B_Cancel.Name = "B_Cancel"
        Me.B_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.B_Cancel.TabIndex = 2
        Me.B_Cancel.Text = "Cancel"
        Me.B_Cancel.UseVisualStyleBackColor = True
        '
        'Steel_grade_creator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(254, 120)
        Me.Controls.Add(Me.B_Cancel)
        Me.Controls.Add(Me.B_Validate)
        Me.Controls.Add(Me.GB_Ductility)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Steel_grade_creator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Steel grade creator"
        Me.GB_Ductility.ResumeLayout(False)
        Me.GB_Ductility.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GB_Ductility As GroupBox
    Friend WithEvents TB_fu As TextBox
    Friend WithEvents TB_fy As TextBox
    Friend WithEvents B_Validate As Button
    Friend WithEvents B_Cancel As Button
    Friend WithEvents RTB_fy As RichTextBox
    Friend WithEvents RTB_fu As RichTextBox
End Class
