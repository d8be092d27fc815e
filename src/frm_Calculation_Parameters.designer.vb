<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Calculation_Parameters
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Calculation_Parameters))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.L_RHS_pPLcal = New System.Windows.Forms.Label()
        Me.L_RHS_pCLcal = New System.Windows.Forms.Label()
        Me.L_RHS_beta = New System.Windows.Forms.Label()
        Me.L_RHS_maxnbitps = New System.Windows.Forms.Label()
        Me.L_RHS_alpha = New System.Windows.Forms.Label()
        Me.L_RHS_maxnbls = New System.Windows.Forms.Label()
        Me.L_RHS_fpCaW = New System.Windows.Forms.Label()
        Me.L_RHS_fpCaF = New System.Windows.Forms.Label()
        Me.L_RHS_fpFaW = New System.Windows.Forms.Label()
        Me.L_RHS_fpFaF = New System.Windows.Forms.Label()
        Me.TB_RHS_beta = New System.Windows.Forms.TextBox()
        Me.TB_RHS_maxnbitps = New System.Windows.Forms.TextBox()
        Me.TB_RHS_alpha = New System.Windows.Forms.TextBox()
        Me.TB_RHS_maxnbls = New System.Windows.Forms.TextBox()
        Me.TB_RHS_fpCaW = New System.Windows.Forms.TextBox()
        Me.TB_RHS_fpCaF = New System.Windows.Forms.TextBox()
        Me.TB_RHS_fpFaW = New System.Windows.Forms.TextBox()
        Me.TB_RHS_fpFaF = New System.Windows.Forms.TextBox()
        Me.TB_RHS_fpWaW = New System.Windows.Forms.TextBox()
        Me.L_RHS_fpWaW = New System.Windows.Forms.Label()
        Me.L_RHS_fpWaF = New System.Windows.Forms.Label()
        Me.TB_RHS_fpWaF = New System.Windows.Forms.TextBox()
        Me.TB_RHS_maxnbit = New System.Windows.Forms.TextBox()
        Me.L_RHS_maxnbit = New System.Windows.Forms.Label()
        Me.TB_RHS_hwtol = New System.Windows.Forms.TextBox()
        Me.L_RHS_hwtol = New System.Windows.Forms.Label()
        Me.TB_RHS_nbwpC = New System.Windows.Forms.TextBox()
        Me.L_RHS_nbwpC = New System.Windows.Forms.Label()
        Me.TB_RHS_nbwpF = New System.Windows.Forms.TextBox()
        Me.L_RHS_nbwpF = New System.Windows.Forms.Label()
        Me.TB_RHS_nbwpW = New System.Windows.Forms.TextBox()
        Me.L_RHS_nbwpW = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.RB_DBM = New System.Windows.Forms.RadioButton()
        Me.RB_SBM = New System.Windows.Forms.RadioButton()
        Me.L_EHS_pPLcal = New System.Windows.Forms.Label()
        Me.L_EHS_beta = New System.Windows.Forms.Label()
        Me.L_EHS_maxnbitps = New System.Windows.Forms.Label()
        Me.L_EHS_alpha = New System.Windows.Forms.Label()
        Me.L_EHS_maxnbls = New System.Windows.Forms.Label()
        Me.TB_EHS_beta = New System.Windows.Forms.TextBox()
        Me.TB_EHS_maxnbitps = New System.Windows.Forms.TextBox()
        Me.TB_EHS_alpha = New System.Windows.Forms.TextBox()
        Me.TB_EHS_maxnbls = New System.Windows.Forms.TextBox()
        Me.TB_EHS_nbf = New System.Windows.Forms.TextBox()
        Me.L_EHS_nbf = New System.Windows.Forms.Label()
        Me.L_EHS_nbw = New System.Windows.Forms.Label()
        Me.TB_EHS_nbw = New System.Windows.Forms.TextBox()
        Me.L_EHS_pCLcal = New System.Windows.Forms.Label()
        Me.TB_EHS_par = New System.Windows.Forms.TextBox()
        Me.L_EHS_par = New System.Windows.Forms.Label()
        Me.TB_EHS_maxnbs = New System.Windows.Forms.TextBox()
        Me.L_EHS_maxnbs = New System.Windows.Forms.Label()
        Me.TB_EHS_nbwpN = New System.Windows.Forms.TextBox()
        Me.L_EHS_nbwpN = New System.Windows.Forms.Label()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.L_RHS_pPLcal)
        Me.GroupBox1.Controls.Add(Me.L_RHS_pCLcal)
        Me.GroupBox1.Controls.Add(Me.L_RHS_beta)
        Me.GroupBox1.Controls.Add(Me.L_RHS_maxnbitps)
        Me.GroupBox1.Controls.Add(Me.L_RHS_alpha)
        Me.GroupBox1.Controls.Add(Me.L_RHS_maxnbls)
        Me.GroupBox1.Controls.Add(Me.L_RHS_fpCaW)
        Me.GroupBox1.Controls.Add(Me.L_RHS_fpCaF)
        Me.GroupBox1.Controls.Add(Me.L_RHS_fpFaW)
        Me.GroupBox1.Controls.Add(Me.L_RHS_fpFaF)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_beta)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_maxnbitps)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_alpha)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_maxnbls)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_fpCaW)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_fpCaF)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_fpFaW)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_fpFaF)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_fpWaW)
        Me.GroupBox1.Controls.Add(Me.L_RHS_fpWaW)
        Me.GroupBox1.Controls.Add(Me.L_RHS_fpWaF)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_fpWaF)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_maxnbit)
        Me.GroupBox1.Controls.Add(Me.L_RHS_maxnbit)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_hwtol)
        Me.GroupBox1.Controls.Add(Me.L_RHS_hwtol)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_nbwpC)
        Me.GroupBox1.Controls.Add(Me.L_RHS_nbwpC)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_nbwpF)
        Me.GroupBox1.Controls.Add(Me.L_RHS_nbwpF)
        Me.GroupBox1.Controls.Add(Me.TB_RHS_nbwpW)
        Me.GroupBox1.Controls.Add(Me.L_RHS_nbwpW)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(358, 469)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SHS - RHS"
        '
        'L_RHS_pPLcal
        '
        Me.L_RHS_pPLcal.AutoSize = True
        Me.L_RHS_pPLcal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_RHS_pPLcal.Location = New System.Drawing.Point(6, 186)
        Me.L_RHS_pPLcal.Name = "L_RHS_pPLcal"
        Me.L_RHS_pPLcal.Size = New System.Drawing.Size(190, 15)
        Me.L_RHS_pPLcal.TabIndex = 31
        Me.L_RHS_pPLcal.Text = "Parameters for plastic load calculation "
        '
        'L_RHS_pCLcal
        '
        Me.L_RHS_pCLcal.AutoSize = True
        Me.L_RHS_pCLcal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_RHS_pCLcal.Location = New System.Drawing.Point(6, 22)
        Me.L_RHS_pCLcal.Name = "L_RHS_pCLcal"
        Me.L_RHS_pCLcal.Size = New System.Drawing.Size(190, 15)
        Me.L_RHS_pCLcal.TabIndex = 30
        Me.L_RHS_pCLcal.Text = "Parameters for critical load calculation "
        '
        'L_RHS_beta
        '
        Me.L_RHS_beta.AutoSize = True
        Me.L_RHS_beta.Location = New System.Drawing.Point(6, 443)
        Me.L_RHS_beta.Name = "L_RHS_beta"
        Me.L_RHS_beta.Size = New System.Drawing.Size(245, 13)
        Me.L_RHS_beta.TabIndex = 29
        Me.L_RHS_beta.Text = "Beta (residual relative tolerance in N-R procedure) "
        '
        'L_RHS_maxnbitps
        '
        Me.L_RHS_maxnbitps.AutoSize = True
        Me.L_RHS_maxnbitps.Location = New System.Drawing.Point(6, 417)
        Me.L_RHS_maxnbitps.Name = "L_RHS_maxnbitps"
        Me.L_RHS_maxnbitps.Size = New System.Drawing.Size(190, 13)
        Me.L_RHS_maxnbitps.TabIndex = 28
        Me.L_RHS_maxnbitps.Text = "Maximum number of iterations per step "
        '
        'L_RHS_alpha
        '
        Me.L_RHS_alpha.AutoSize = True
        Me.L_RHS_alpha.Location = New System.Drawing.Point(6, 391)
        Me.L_RHS_alpha.Name = "L_RHS_alpha"
        Me.L_RHS_alpha.Size = New System.Drawing.Size(196, 13)
        Me.L_RHS_alpha.TabIndex = 27
        Me.L_RHS_alpha.Text = "Alpha (load-stepping relative tolerance)  "
        '
        'L_RHS_maxnbls
        '
        Me.L_RHS_maxnbls.AutoSize = True
        Me.L_RHS_maxnbls.Location = New System.Drawing.Point(6, 365)
        Me.L_RHS_maxnbls.Name = "L_RHS_maxnbls"
        Me.L_RHS_maxnbls.Size = New System.Drawing.Size(155, 13)
        Me.L_RHS_maxnbls.TabIndex = 26
        Me.L_RHS_maxnbls.Text = "Maximum number of load steps "
        '
        'L_RHS_fpCaW
        '
        Me.L_RHS_fpCaW.AutoSize = True
        Me.L_RHS_fpCaW.Location = New System.Drawing.Point(6, 339)
        Me.L_RHS_fpCaW.Name = "L_RHS_fpCaW"
        Me.L_RHS_fpCaW.Size = New System.Drawing.Size(230, 13)
        Me.L_RHS_fpCaW.TabIndex = 25
        Me.L_RHS_fpCaW.Text = "Number of fibers per corner along web direction"
        '
        'L_RHS_fpCaF
        '
        Me.L_RHS_fpCaF.AutoSize = True
        Me.L_RHS_fpCaF.Location = New System.Drawing.Point(6, 313)
        Me.L_RHS_fpCaF.Name = "L_RHS_fpCaF"
        Me.L_RHS_fpCaF.Size = New System.Drawing.Size(239, 13)
        Me.L_RHS_fpCaF.TabIndex = 24
        Me.L_RHS_fpCaF.Text = "Number of fibers per corner along flange direction"
        '
        'L_RHS_fpFaW
        '
        Me.L_RHS_fpFaW.AutoSize = True
        Me.L_RHS_fpFaW.Location = New System.Drawing.Point(6, 287)
        Me.L_RHS_fpFaW.Name = "L_RHS_fpFaW"
        Me.L_RHS_fpFaW.Size = New System.Drawing.Size(229, 13)
        Me.L_RHS_fpFaW.TabIndex = 23
        Me.L_RHS_fpFaW.Text = "Number of fibers per flange along web direction"
        '
        'L_RHS_fpFaF
        '
        Me.L_RHS_fpFaF.AutoSize = True
        Me.L_RHS_fpFaF.Location = New System.Drawing.Point(6, 261)
        Me.L_RHS_fpFaF.Name = "L_RHS_fpFaF"
        Me.L_RHS_fpFaF.Size = New System.Drawing.Size(238, 13)
        Me.L_RHS_fpFaF.TabIndex = 22
        Me.L_RHS_fpFaF.Text = "Number of fibers per flange along flange direction"
        '
        'TB_RHS_beta
        '
        Me.TB_RHS_beta.Location = New System.Drawing.Point(252, 440)
        Me.TB_RHS_beta.Name = "TB_RHS_beta"
        Me.TB_RHS_beta.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_beta.TabIndex = 21
        '
        'TB_RHS_maxnbitps
        '
        Me.TB_RHS_maxnbitps.Location = New System.Drawing.Point(252, 414)
        Me.TB_RHS_maxnbitps.Name = "TB_RHS_maxnbitps"
        Me.TB_RHS_maxnbitps.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_maxnbitps.TabIndex = 20
        '
        'TB_RHS_alpha
        '
        Me.TB_RHS_alpha.Location = New System.Drawing.Point(252, 388)
        Me.TB_RHS_alpha.Name = "TB_RHS_alpha"
        Me.TB_RHS_alpha.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_alpha.TabIndex = 19
        '
        'TB_RHS_maxnbls
        '
        Me.TB_RHS_maxnbls.Location = New System.Drawing.Point(252, 362)
        Me.TB_RHS_maxnbls.Name = "TB_RHS_maxnbls"
        Me.TB_RHS_maxnbls.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_maxnbls.TabIndex = 18
        '
        'TB_RHS_fpCaW
        '
        Me.TB_RHS_fpCaW.Location = New System.Drawing.Point(252, 336)
        Me.TB_RHS_fpCaW.Name = "TB_RHS_fpCaW"
        Me.TB_RHS_fpCaW.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_fpCaW.TabIndex = 17
        '
        'TB_RHS_fpCaF
        '
        Me.TB_RHS_fpCaF.Location = New System.Drawing.Point(252, 310)
        Me.TB_RHS_fpCaF.Name = "TB_RHS_fpCaF"
        Me.TB_RHS_fpCaF.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_fpCaF.TabIndex = 16
        '
        'TB_RHS_fpFaW
        '
        Me.TB_RHS_fpFaW.Location = New System.Drawing.Point(252, 284)
        Me.TB_RHS_fpFaW.Name = "TB_RHS_fpFaW"
        Me.TB_RHS_fpFaW.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_fpFaW.TabIndex = 15
        '
        'TB_RHS_fpFaF
        '
        Me.TB_RHS_fpFaF.Location = New System.Drawing.Point(252, 258)
        Me.TB_RHS_fpFaF.Name = "TB_RHS_fpFaF"
        Me.TB_RHS_fpFaF.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_fpFaF.TabIndex = 14
        '
        'TB_RHS_fpWaW
        '
        Me.TB_RHS_fpWaW.Location = New System.Drawing.Point(252, 232)
        Me.TB_RHS_fpWaW.Name = "TB_RHS_fpWaW"
        Me.TB_RHS_fpWaW.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_fpWaW.TabIndex = 13
        '
        'L_RHS_fpWaW
        '
        Me.L_RHS_fpWaW.AutoSize = True
        Me.L_RHS_fpWaW.Location = New System.Drawing.Point(6, 235)
        Me.L_RHS_fpWaW.Name = "L_RHS_fpWaW"
        Me.L_RHS_fpWaW.Size = New System.Drawing.Size(220, 13)
        Me.L_RHS_fpWaW.TabIndex = 12
        Me.L_RHS_fpWaW.Text = "Number of fibers per web along web direction"
        '
        'L_RHS_fpWaF
        '
        Me.L_RHS_fpWaF.AutoSize = True
        Me.L_RHS_fpWaF.Location = New System.Drawing.Point(6, 209)
        Me.L_RHS_fpWaF.Name = "L_RHS_fpWaF"
        Me.L_RHS_fpWaF.Size = New System.Drawing.Size(229, 13)
        Me.L_RHS_fpWaF.TabIndex = 11
        Me.L_RHS_fpWaF.Text = "Number of fibers per web along flange direction"
        '
        'TB_RHS_fpWaF
        '
        Me.TB_RHS_fpWaF.Location = New System.Drawing.Point(252, 206)
        Me.TB_RHS_fpWaF.Name = "TB_RHS_fpWaF"
        Me.TB_RHS_fpWaF.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_fpWaF.TabIndex = 10
        '
        'TB_RHS_maxnbit
        '
        Me.TB_RHS_maxnbit.Location = New System.Drawing.Point(252, 146)
        Me.TB_RHS_maxnbit.Name = "TB_RHS_maxnbit"
        Me.TB_RHS_maxnbit.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_maxnbit.TabIndex = 9
        '
        'L_RHS_maxnbit
        '
        Me.L_RHS_maxnbit.AutoSize = True
        Me.L_RHS_maxnbit.Location = New System.Drawing.Point(6, 149)
        Me.L_RHS_maxnbit.Name = "L_RHS_maxnbit"
        Me.L_RHS_maxnbit.Size = New System.Drawing.Size(146, 13)
        Me.L_RHS_maxnbit.TabIndex = 8
        Me.L_RHS_maxnbit.Text = "Maximum number of iterations"
        '
        'TB_RHS_hwtol
        '
        Me.TB_RHS_hwtol.Location = New System.Drawing.Point(252, 120)
        Me.TB_RHS_hwtol.Name = "TB_RHS_hwtol"
        Me.TB_RHS_hwtol.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_hwtol.TabIndex = 7
        '
        'L_RHS_hwtol
        '
        Me.L_RHS_hwtol.AutoSize = True
        Me.L_RHS_hwtol.Location = New System.Drawing.Point(6, 123)
        Me.L_RHS_hwtol.Name = "L_RHS_hwtol"
        Me.L_RHS_hwtol.Size = New System.Drawing.Size(134, 13)
        Me.L_RHS_hwtol.TabIndex = 6
        Me.L_RHS_hwtol.Text = "Half-wavelength tolerance "
        '
        'TB_RHS_nbwpC
        '
        Me.TB_RHS_nbwpC.Location = New System.Drawing.Point(252, 94)
        Me.TB_RHS_nbwpC.Name = "TB_RHS_nbwpC"
        Me.TB_RHS_nbwpC.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_nbwpC.TabIndex = 5
        '
        'L_RHS_nbwpC
        '
        Me.L_RHS_nbwpC.AutoSize = True
        Me.L_RHS_nbwpC.Location = New System.Drawing.Point(6, 97)
        Me.L_RHS_nbwpC.Name = "L_RHS_nbwpC"
        Me.L_RHS_nbwpC.Size = New System.Drawing.Size(133, 13)
        Me.L_RHS_nbwpC.TabIndex = 4
        Me.L_RHS_nbwpC.Text = "Number of walls per corner"
        '
        'TB_RHS_nbwpF
        '
        Me.TB_RHS_nbwpF.Location = New System.Drawing.Point(252, 68)
        Me.TB_RHS_nbwpF.Name = "TB_RHS_nbwpF"
        Me.TB_RHS_nbwpF.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_nbwpF.TabIndex = 3
        '
        'L_RHS_nbwpF
        '
        Me.L_RHS_nbwpF.AutoSize = True
        Me.L_RHS_nbwpF.Location = New System.Drawing.Point(6, 71)
        Me.L_RHS_nbwpF.Name = "L_RHS_nbwpF"
        Me.L_RHS_nbwpF.Size = New System.Drawing.Size(132, 13)
        Me.L_RHS_nbwpF.TabIndex = 2
        Me.L_RHS_nbwpF.Text = "Number of walls per flange"
        '
        'TB_RHS_nbwpW
        '
        Me.TB_RHS_nbwpW.Location = New System.Drawing.Point(252, 42)
        Me.TB_RHS_nbwpW.Name = "TB_RHS_nbwpW"
        Me.TB_RHS_nbwpW.Size = New System.Drawing.Size(100, 20)
        Me.TB_RHS_nbwpW.TabIndex = 1
        '
        'L_RHS_nbwpW
        '
        Me.L_RHS_nbwpW.AutoSize = True
        Me.L_RHS_nbwpW.Location = New System.Drawing.Point(6, 45)
        Me.L_RHS_nbwpW.Name = "L_RHS_nbwpW"
        Me.L_RHS_nbwpW.Size = New System.Drawing.Size(123, 13)
        Me.L_RHS_nbwpW.TabIndex = 0
        Me.L_RHS_nbwpW.Text = "Number of walls per web"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label29)
        Me.GroupBox2.Controls.Add(Me.RB_DBM)
        Me.GroupBox2.Controls.Add(Me.RB_SBM)
        Me.GroupBox2.Controls.Add(Me.L_EHS_pPLcal)
        Me.GroupBox2.Controls.Add(Me.L_EHS_beta)
        Me.GroupBox2.Controls.Add(Me.L_EHS_maxnbitps)
        Me.GroupBox2.Controls.Add(Me.L_EHS_alpha)
        Me.GroupBox2.Controls.Add(Me.L_EHS_maxnbls)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_beta)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_maxnbitps)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_alpha)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_maxnbls)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_nbf)
        Me.GroupBox2.Controls.Add(Me.L_EHS_nbf)
        Me.GroupBox2.Controls.Add(Me.L_EHS_nbw)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_nbw)
        Me.GroupBox2.Controls.Add(Me.L_EHS_pCLcal)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_par)
        Me.GroupBox2.Controls.Add(Me.L_EHS_par)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_maxnbs)
        Me.GroupBox2.Controls.Add(Me.L_EHS_maxnbs)
        Me.GroupBox2.Controls.Add(Me.TB_EHS_nbwpN)
        Me.GroupBox2.Controls.Add(Me.L_EHS_nbwpN)
        Me.GroupBox2.Location = New System.Drawing.Point(376, 12)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(358, 469)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "CHS - EHS"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(6, 391)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(127, 13)
        Me.Label29.TabIndex = 53
        Me.Label29.Text = "Cross section resistance :"
        '
        'RB_DBM
        '
        Me.RB_DBM.AutoSize = True
        Me.RB_DBM.Location = New System.Drawing.Point(9, 441)
        Me.RB_DBM.Name = "RB_DBM"
        Me.RB_DBM.Size = New System.Drawing.Size(152, 17)
        Me.RB_DBM.TabIndex = 52
        Me.RB_DBM.TabStop = True
        Me.RB_DBM.Text = "Deformation-based method"
        Me.RB_DBM.UseVisualStyleBackColor = True
        '
        'RB_SBM
        '
        Me.RB_SBM.AutoSize = True
        Me.RB_SBM.Location = New System.Drawing.Point(9, 415)
        Me.RB_SBM.Name = "RB_SBM"
        Me.RB_SBM.Size = New System.Drawing.Size(135, 17)
        Me.RB_SBM.TabIndex = 51
        Me.RB_SBM.TabStop = True
        Me.RB_SBM.Text = "Strenght-based method"
        Me.RB_SBM.UseVisualStyleBackColor = True
        '
        'L_EHS_pPLcal
        '
        Me.L_EHS_pPLcal.AutoSize = True
        Me.L_EHS_pPLcal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_EHS_pPLcal.Location = New System.Drawing.Point(6, 186)
        Me.L_EHS_pPLcal.Name = "L_EHS_pPLcal"
        Me.L_EHS_pPLcal.Size = New System.Drawing.Size(190, 15)
        Me.L_EHS_pPLcal.TabIndex = 50
        Me.L_EHS_pPLcal.Text = "Parameters for plastic load calculation "
        '
        'L_EHS_beta
        '
        Me.L_EHS_beta.AutoSize = True
        Me.L_EHS_beta.Location = New System.Drawing.Point(6, 339)
        Me.L_EHS_beta.Name = "L_EHS_beta"
        Me.L_EHS_beta.Size = New System.Drawing.Size(245, 13)
        Me.L_EHS_beta.TabIndex = 49
        Me.L_EHS_beta.Text = "Beta (residual relative tolerance in N-R procedure) "
        '
        'L_EHS_maxnbitps
        '
        Me.L_EHS_maxnbitps.AutoSize = True
        Me.L_EHS_maxnbitps.Location = New System.Drawing.Point(6, 313)
        Me.L_EHS_maxnbitps.Name = "L_EHS_maxnbitps"
        Me.L_EHS_maxnbitps.Size = New System.Drawing.Size(190, 13)
        Me.L_EHS_maxnbitps.TabIndex = 48
        Me.L_EHS_maxnbitps.Text = "Maximum number of iterations per step "
        '
        'L_EHS_alpha
        '
        Me.L_EHS_alpha.AutoSize = True
        Me.L_EHS_alpha.Location = New System.Drawing.Point(6, 287)
        Me.L_EHS_alpha.Name = "L_EHS_alpha"
        Me.L_EHS_alpha.Size = New System.Drawing.Size(196, 13)
        Me.L_EHS_alpha.TabIndex = 47
        Me.L_EHS_alpha.Text = "Alpha (load-stepping relative tolerance)  "
        '
        'L_EHS_maxnbls
        '
        Me.L_EHS_maxnbls.AutoSize = True
        Me.L_EHS_maxnbls.Location = New System.Drawing.Point(6, 261)
        Me.L_EHS_maxnbls.Name = "L_EHS_maxnbls"
        Me.L_EHS_maxnbls.Size = New System.Drawing.Size(155, 13)
        Me.L_EHS_maxnbls.TabIndex = 46
        Me.L_EHS_maxnbls.Text = "Maximum number of load steps "
        '
        'TB_EHS_beta
        '
        Me.TB_EHS_beta.Location = New System.Drawing.Point(252, 336)
        Me.TB_EHS_beta.Name = "TB_EHS_beta"
        Me.TB_EHS_beta.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_beta.TabIndex = 45
        '
        'TB_EHS_maxnbitps
        '
        Me.TB_EHS_maxnbitps.Location = New System.Drawing.Point(252, 310)
        Me.TB_EHS_maxnbitps.Name = "TB_EHS_maxnbitps"
        Me.TB_EHS_maxnbitps.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_maxnbitps.TabIndex = 44
        '
        'TB_EHS_alpha
        '
        Me.TB_EHS_alpha.Location = New System.Drawing.Point(252, 284)
        Me.TB_EHS_alpha.Name = "TB_EHS_alpha"
        Me.TB_EHS_alpha.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_alpha.TabIndex = 43
        '
        'TB_EHS_maxnbls
        '
        Me.TB_EHS_maxnbls.Location = New System.Drawing.Point(252, 258)
        Me.TB_EHS_maxnbls.Name = "TB_EHS_maxnbls"
        Me.TB_EHS_maxnbls.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_maxnbls.TabIndex = 42
        '
        'TB_EHS_nbf
        '
        Me.TB_EHS_nbf.Location = New System.Drawing.Point(252, 232)
        Me.TB_EHS_nbf.Name = "TB_EHS_nbf"
        Me.TB_EHS_nbf.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_nbf.TabIndex = 41
        '
        'L_EHS_nbf
        '
        Me.L_EHS_nbf.AutoSize = True
        Me.L_EHS_nbf.Location = New System.Drawing.Point(6, 235)
        Me.L_EHS_nbf.Name = "L_EHS_nbf"
        Me.L_EHS_nbf.Size = New System.Drawing.Size(84, 13)
        Me.L_EHS_nbf.TabIndex = 40
        Me.L_EHS_nbf.Text = "Number of fibers"
        '
        'L_EHS_nbw
        '
        Me.L_EHS_nbw.AutoSize = True
        Me.L_EHS_nbw.Location = New System.Drawing.Point(6, 209)
        Me.L_EHS_nbw.Name = "L_EHS_nbw"
        Me.L_EHS_nbw.Size = New System.Drawing.Size(82, 13)
        Me.L_EHS_nbw.TabIndex = 39
        Me.L_EHS_nbw.Text = "Number of walls"
        '
        'TB_EHS_nbw
        '
        Me.TB_EHS_nbw.Location = New System.Drawing.Point(252, 206)
        Me.TB_EHS_nbw.Name = "TB_EHS_nbw"
        Me.TB_EHS_nbw.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_nbw.TabIndex = 38
        '
        'L_EHS_pCLcal
        '
        Me.L_EHS_pCLcal.AutoSize = True
        Me.L_EHS_pCLcal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.L_EHS_pCLcal.Location = New System.Drawing.Point(6, 22)
        Me.L_EHS_pCLcal.Name = "L_EHS_pCLcal"
        Me.L_EHS_pCLcal.Size = New System.Drawing.Size(190, 15)
        Me.L_EHS_pCLcal.TabIndex = 37
        Me.L_EHS_pCLcal.Text = "Parameters for critical load calculation "
        '
        'TB_EHS_par
        '
        Me.TB_EHS_par.Location = New System.Drawing.Point(252, 94)
        Me.TB_EHS_par.Name = "TB_EHS_par"
        Me.TB_EHS_par.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_par.TabIndex = 36
        '
        'L_EHS_par
        '
        Me.L_EHS_par.AutoSize = True
        Me.L_EHS_par.Location = New System.Drawing.Point(6, 97)
        Me.L_EHS_par.Name = "L_EHS_par"
        Me.L_EHS_par.Size = New System.Drawing.Size(55, 13)
        Me.L_EHS_par.TabIndex = 35
        Me.L_EHS_par.Text = "Parameter"
        '
        'TB_EHS_maxnbs
        '
        Me.TB_EHS_maxnbs.Location = New System.Drawing.Point(252, 68)
        Me.TB_EHS_maxnbs.Name = "TB_EHS_maxnbs"
        Me.TB_EHS_maxnbs.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_maxnbs.TabIndex = 34
        '
        'L_EHS_maxnbs
        '
        Me.L_EHS_maxnbs.AutoSize = True
        Me.L_EHS_maxnbs.Location = New System.Drawing.Point(6, 71)
        Me.L_EHS_maxnbs.Name = "L_EHS_maxnbs"
        Me.L_EHS_maxnbs.Size = New System.Drawing.Size(129, 13)
        Me.L_EHS_maxnbs.TabIndex = 33
        Me.L_EHS_maxnbs.Text = "Maximum number of steps"
        '
        'TB_EHS_nbwpN
        '
        Me.TB_EHS_nbwpN.Location = New System.Drawing.Point(252, 42)
        Me.TB_EHS_nbwpN.Name = "TB_EHS_nbwpN"
        Me.TB_EHS_nbwpN.Size = New System.Drawing.Size(100, 20)
        Me.TB_EHS_nbwpN.TabIndex = 32
        '
        'L_EHS_nbwpN
        '
        Me.L_EHS_nbwpN.AutoSize = True
        Me.L_EHS_nbwpN.Location = New System.Drawing.Point(6, 45)
        Me.L_EHS_nbwpN.Name = "L_EHS_nbwpN"
        Me.L_EHS_nbwpN.Size = New System.Drawing.Size(82, 13)
        Me.L_EHS_nbwpN.TabIndex = 31
        Me.L_EHS_nbwpN.Text = "Number of walls"
        '
        'frm_Calculation_Parameters
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 493)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frm_Calculation_Parameters"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Calculation Parameters"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents L_RHS_nbwpW As Label
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents TB_RHS_nbwpW As TextBox
    Friend WithEvents L_RHS_pPLcal As Label
    Friend WithEvents L_RHS_pCLcal As Label
    Friend WithEvents L_RHS_beta As Label
    Friend WithEvents L_RHS_maxnbitps As Label
    Friend WithEvents L_RHS_alpha As Label
    Friend WithEvents L_RHS_maxnbls As Label
    Friend WithEvents L_RHS_fpCaW As Label
    Friend WithEvents L_RHS_fpCaF As Label
    Friend WithEvents L_RHS_fpFaW As Label
    Friend WithEvents L_RHS_fpFaF As Label
    Friend WithEvents TB_RHS_beta As TextBox
    Friend WithEvents TB_RHS_maxnbitps As TextBox
    Friend WithEvents TB_RHS_alpha As TextBox
    Friend WithEvents TB_RHS_maxnbls As TextBox
    Friend WithEvents TB_RHS_fpCaW As TextBox
    Friend WithEvents TB_RHS_fpCaF As TextBox
    Friend WithEvents TB_RHS_fpFaW As TextBox
    Friend WithEvents TB_RHS_fpFaF As TextBox
    Friend WithEvents TB_RHS_fpWaW As TextBox
    Friend WithEvents L_RHS_fpWaW As Label
    Friend WithEvents L_RHS_fpWaF As Label
    Friend WithEvents TB_RHS_fpWaF As TextBox
    Friend WithEvents TB_RHS_maxnbit As TextBox
    Friend WithEvents L_RHS_maxnbit As Label
    Friend WithEvents TB_RHS_hwtol As TextBox
    Friend WithEvents L_RHS_hwtol As Label
    Friend WithEvents TB_RHS_nbwpC As TextBox
    Friend WithEvents L_RHS_nbwpC As Label
    Friend WithEvents TB_RHS_nbwpF As TextBox
    Friend WithEvents L_RHS_nbwpF As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents RB_DBM As RadioButton
    Friend WithEvents RB_SBM As RadioButton
    Friend WithEvents L_EHS_pPLcal As Label
    Friend WithEvents L_EHS_beta As Label
    Friend WithEvents L_EHS_maxnbitps As Label
    Friend WithEvents L_EHS_alpha As Label
    Friend WithEvents L_EHS_maxnbls As Label
    Friend WithEvents TB_EHS_beta As TextBox
    Friend WithEvents TB_EHS_maxnbitps As TextBox
    Friend WithEvents TB_EHS_alpha As TextBox
    Friend WithEvents TB_EHS_maxnbls As TextBox
    Friend WithEvents TB_EHS_nbf As TextBox
    Friend WithEvents L_EHS_nbf As Label
    Friend WithEvents L_EHS_nbw As Label
    Friend WithEvents TB_EHS_nbw As TextBox
    Friend WithEvents L_EHS_pCLcal As Label
    Friend WithEvents TB_EHS_par As TextBox
    Friend WithEvents L_EHS_par As Label
    Friend WithEvents TB_EHS_maxnbs As TextBox
    Friend WithEvents L_EHS_maxnbs As Label
    Friend WithEvents TB_EHS_nbwpN As TextBox
    Friend WithEvents L_EHS_nbwpN As Label
End Class
