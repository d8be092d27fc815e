<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CalculationSheet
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_CalculationSheet))
        Me.ScrollNDC = New System.Windows.Forms.VScrollBar()
        Me.img_CalculationSheet = New System.Windows.Forms.PictureBox()
        Me.toolbar = New System.Windows.Forms.ToolStrip()
        Me.btn_Close = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_FirstPage = New System.Windows.Forms.ToolStripButton()
        Me.btn_PreviousPage = New System.Windows.Forms.ToolStripButton()
        Me.btn_NextPage = New System.Windows.Forms.ToolStripButton()
        Me.btn_LastPage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Print = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Summary = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btn_Options = New System.Windows.Forms.ToolStripDropDownButton()
        Me.btn_Print_Hidden = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CtrlP = New System.Windows.Forms.ToolStripMenuItem()
        Me.statusbar = New System.Windows.Forms.StatusStrip()
        Me.status_Page = New System.Windows.Forms.ToolStripStatusLabel()
        Me.status_Detail = New System.Windows.Forms.ToolStripStatusLabel()
        Me.PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.PrintDialog = New System.Windows.Forms.PrintDialog()
        CType(Me.img_CalculationSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.toolbar.SuspendLayout()
        Me.statusbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'ScrollNDC
        '
        Me.ScrollNDC.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ScrollNDC.Location = New System.Drawing.Point(850, 31)
        Me.ScrollNDC.Name = "ScrollNDC"
        Me.ScrollNDC.Size = New System.Drawing.Size(18, 645)
        Me.ScrollNDC.TabIndex = 0
        Me.ScrollNDC.TabStop = True
        '
        'img_CalculationSheet
        '
        Me.img_CalculationSheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.img_CalculationSheet.BackColor = System.Drawing.Color.White
        Me.img_CalculationSheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.img_CalculationSheet.Location = New System.Drawing.Point(0, 31)
        Me.img_CalculationSheet.Name = "img_CalculationSheet"
        Me.img_CalculationSheet.Size = New System.Drawing.Size(850, 645)
        Me.img_CalculationSheet.TabIndex = 5
        Me.img_CalculationSheet.TabStop = False
        '
        'toolbar
        '
        Me.toolbar.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.toolbar.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.toolbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_Close, Me.ToolStripSeparator1, Me.btn_FirstPage, Me.btn_PreviousPage, Me.btn_NextPage, Me.btn_LastPage, Me.ToolStripSeparator2, Me.btn_Print, Me.ToolStripSeparator3, Me.btn_Summary, Me.ToolStripSeparator5, Me.btn_Options, Me.btn_Print_Hidden})
        Me.toolbar.Location = New System.Drawing.Point(0, 0)
        Me.toolbar.Name = "toolbar"
        Me.toolbar.Size = New System.Drawing.Size(868, 31)
        Me.toolbar.TabIndex = 7
        Me.toolbar.Text = "ToolStrip1"
        '
        'btn_Close
        '
        Me.btn_Close.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Close.Image = CType(resources.GetObject("btn_Close.Image"), System.Drawing.Image)
        Me.btn_Close.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(28, 28)
        Me.btn_Close.Text = "ToolStripButton1"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'btn_FirstPage
        '
        Me.btn_FirstPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_FirstPage.Image = CType(resources.GetObject("btn_FirstPage.Image"), System.Drawing.Image)
        Me.btn_FirstPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_FirstPage.Name = "btn_FirstPage"
        Me.btn_FirstPage.Size = New System.Drawing.Size(28, 28)
        Me.btn_FirstPage.Text = "ToolStripButton1"
        '
        'btn_PreviousPage
        '
        Me.btn_PreviousPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_PreviousPage.Image = CType(resources.GetObject("btn_PreviousPage.Image"), System.Drawing.Image)
        Me.btn_PreviousPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_PreviousPage.Name = "btn_PreviousPage"
        Me.btn_PreviousPage.Size = New System.Drawing.Size(28, 28)
        Me.btn_PreviousPage.Text = "ToolStripButton1"
        '
        'btn_NextPage
        '
        Me.btn_NextPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_NextPage.Image = CType(resources.GetObject("btn_NextPage.Image"), System.Drawing.Image)
        Me.btn_NextPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_NextPage.Name = "btn_NextPage"
        Me.btn_NextPage.Size = New System.Drawing.Size(28, 28)
        Me.btn_NextPage.Text = "ToolStripButton1"
        '
        'btn_LastPage
        '
        Me.btn_LastPage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_LastPage.Image = CType(resources.GetObject("btn_LastPage.Image"), System.Drawing.Image)
        Me.btn_LastPage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_LastPage.Name = "btn_LastPage"
        Me.btn_LastPage.Size = New System.Drawing.Size(28, 28)
        Me.btn_LastPage.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'btn_Print
        '
        Me.btn_Print.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btn_Print.Image = CType(resources.GetObject("btn_Print.Image"), System.Drawing.Image)
        Me.btn_Print.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Print.Name = "btn_Print"
        Me.btn_Print.Size = New System.Drawing.Size(28, 28)
        Me.btn_Print.Text = "ToolStripButton1"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 31)
        '
        'btn_Summary
        '
        Me.btn_Summary.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Summary.Image = CType(resources.GetObject("btn_Summary.Image"), System.Drawing.Image)
        Me.btn_Summary.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Summary.Name = "btn_Summary"
        Me.btn_Summary.Size = New System.Drawing.Size(94, 28)
        Me.btn_Summary.Text = "btn_Summary"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 31)
        '
        'btn_Options
        '
        Me.btn_Options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Options.Image = CType(resources.GetObject("btn_Options.Image"), System.Drawing.Image)
        Me.btn_Options.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Options.Name = "btn_Options"
        Me.btn_Options.Size = New System.Drawing.Size(85, 28)
        Me.btn_Options.Text = "btn_Options"
        '
        'btn_Print_Hidden
        '
        Me.btn_Print_Hidden.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btn_Print_Hidden.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CtrlP})
        Me.btn_Print_Hidden.Image = CType(resources.GetObject("btn_Print_Hidden.Image"), System.Drawing.Image)
        Me.btn_Print_Hidden.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btn_Print_Hidden.Name = "btn_Print_Hidden"
        Me.btn_Print_Hidden.Size = New System.Drawing.Size(112, 28)
        Me.btn_Print_Hidden.Text = "btn_Print_Hidden"
        Me.btn_Print_Hidden.Visible = False
        '
        'CtrlP
        '
        Me.CtrlP.Name = "CtrlP"
        Me.CtrlP.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.CtrlP.Size = New System.Drawing.Size(140, 22)
        Me.CtrlP.Text = "Print"
        '
        'statusbar
        '
        Me.statusbar.AutoSize = False
        Me.statusbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.status_Page, Me.status_Detail})
        Me.statusbar.Location = New System.Drawing.Point(0, 676)
        Me.statusbar.Name = "statusbar"
        Me.statusbar.Size = New System.Drawing.Size(868, 22)
        Me.statusbar.SizingGrip = False
        Me.statusbar.TabIndex = 8
        Me.statusbar.Text = "StatusStrip1"
        '
        'status_Page
        '
        Me.status_Page.AutoSize = False
        Me.status_Page.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.status_Page.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.status_Page.Name = "status_Page"
        Me.status_Page.Size = New System.Drawing.Size(62, 17)
        Me.status_Page.Text = "Page"
        '
        'status_Detail
        '
        Me.status_Detail.AutoSize = False
        Me.status_Detail.BorderSides = CType((((System.Windows.Forms.ToolStripStatusLabelBorderSides.Left Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Top) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Right) _
            Or System.Windows.Forms.ToolStripStatusLabelBorderSides.Bottom), System.Windows.Forms.ToolStripStatusLabelBorderSides)
        Me.status_Detail.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.status_Detail.Name = "status_Detail"
        Me.status_Detail.Size = New System.Drawing.Size(150, 17)
        Me.status_Detail.Text = "Detail"
        '
        'PrintDocument
        '
        '
        'PrintDialog
        '
        Me.PrintDialog.UseEXDialog = True
        '
        'frm_CalculationSheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(868, 698)
        Me.Controls.Add(Me.statusbar)
        Me.Controls.Add(Me.toolbar)
        Me.Controls.Add(Me.ScrollNDC)
        Me.Controls.Add(Me.img_CalculationSheet)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.HelpButton = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_CalculationSheet"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calculation Sheet"
        CType(Me.img_CalculationSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.toolbar.ResumeLayout(False)
        Me.toolbar.PerformLayout()
        Me.statusbar.ResumeLayout(False)
        Me.statusbar.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ScrollNDC As System.Windows.Forms.VScrollBar
    Friend WithEvents img_CalculationSheet As System.Windows.Forms.PictureBox
    Friend WithEvents toolbar As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_FirstPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_PreviousPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_NextPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents btn_LastPage As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Print As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Summary As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btn_Options As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents statusbar As System.Windows.Forms.StatusStrip
    Friend WithEvents status_Page As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents status_Detail As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents PrintDocument As System.Drawing.Printing.PrintDocument
    Friend WithEvents PrintDialog As System.Windows.Forms.PrintDialog
    Friend WithEvents btn_Print_Hidden As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CtrlP As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btn_Close As System.Windows.Forms.ToolStripButton
End Class
