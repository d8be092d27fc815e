<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PageDemarrage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PageDemarrage))
        Me.RTB_dem = New System.Windows.Forms.RichTextBox()
        Me.B_dem = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.LangTSMI = New System.Windows.Forms.ToolStripMenuItem()
        Me.LL_toPDF = New System.Windows.Forms.LinkLabel()
        Me.EnglishTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrenchTSM = New System.Windows.Forms.ToolStripMenuItem()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RTB_dem
        '
        Me.RTB_dem.BackColor = System.Drawing.SystemColors.Control
        Me.RTB_dem.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RTB_dem.Location = New System.Drawing.Point(12, 47)
        Me.RTB_dem.Name = "RTB_dem"
        Me.RTB_dem.ReadOnly = True
        Me.RTB_dem.Size = New System.Drawing.Size(490, 331)
        Me.RTB_dem.TabIndex = 2
        Me.RTB_dem.Text = ""
        '
        'B_dem
        '
        Me.B_dem.Location = New System.Drawing.Point(175, 384)
        Me.B_dem.Name = "B_dem"
        Me.B_dem.Size = New System.Drawing.Size(163, 34)
        Me.B_dem.TabIndex = 1
        Me.B_dem.Text = "Button1"
        Me.B_dem.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LangTSMI})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(514, 24)
        Me.MenuStrip1.TabIndex = 3
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'LangTSMI
        '
        Me.LangTSMI.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnglishTSM, Me.FrenchTSM})
        Me.LangTSMI.Name = "LangTSMI"
        Me.LangTSMI.Size = New System.Drawing.Size(71, 20)
        Me.LangTSMI.Text = "Language"
        '
        'LL_toPDF
        '
        Me.LL_toPDF.AutoSize = True
        Me.LL_toPDF.Location = New System.Drawing.Point(28, 395)
        Me.LL_toPDF.Name = "LL_toPDF"
        Me.LL_toPDF.Size = New System.Drawing.Size(55, 13)
        Me.LL_toPDF.TabIndex = 4
        Me.LL_toPDF.TabStop = True
        Me.LL_toPDF.Text = "LL_toPDF"
        '
        'EnglishTSM
        '
        Me.EnglishTSM.CheckOnClick = True
        Me.EnglishTSM.Name = "EnglishTSM"
        Me.EnglishTSM.Size = New System.Drawing.Size(152, 22)
        Me.EnglishTSM.Text = "English"
        '
        'FrenchTSM
        '
        Me.FrenchTSM.CheckOnClick = True
        Me.FrenchTSM.Name = "FrenchTSM"
        Me.FrenchTSM.Size = New System.Drawing.Size(152, 22)
        Me.FrenchTSM.Text = "French"
        '
        'frm_PageDemarrage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(514, 430)
        Me.Controls.Add(Me.LL_toPDF)
        Me.Controls.Add(Me.B_dem)
        Me.Controls.Add(Me.RTB_dem)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frm_PageDemarrage"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Information"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RTB_dem As System.Windows.Forms.RichTextBox
    Friend WithEvents B_dem As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents LangTSMI As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LL_toPDF As System.Windows.Forms.LinkLabel
    Friend WithEvents EnglishTSM As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrenchTSM As System.Windows.Forms.ToolStripMenuItem
End Class
