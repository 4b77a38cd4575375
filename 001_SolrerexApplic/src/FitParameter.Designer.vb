<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FitParameter
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Button_Ok = New System.Windows.Forms.Button()
        Me.Button_Cancel = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lbl_maxiter = New System.Windows.Forms.Label()
        Me.HSC_fit_iter = New System.Windows.Forms.HScrollBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.lbl_Lorentz = New System.Windows.Forms.Label()
        Me.lbl_Gauss = New System.Windows.Forms.Label()
        Me.HSc_Fit_GLpar = New System.Windows.Forms.HScrollBar()
        Me.GPBox_FuncShapeFact = New System.Windows.Forms.GroupBox()
        Me.lbl_Student = New System.Windows.Forms.Label()
        Me.lbl_Pearson = New System.Windows.Forms.Label()
        Me.lbl_Error = New System.Windows.Forms.Label()
        Me.HSc_Fit_StudentPar = New System.Windows.Forms.HScrollBar()
        Me.HSc_Fit_PearsonPar = New System.Windows.Forms.HScrollBar()
        Me.HSc_Fit_ErrorPar = New System.Windows.Forms.HScrollBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lbl_rho = New System.Windows.Forms.Label()
        Me.HSc_Fit_LOGPar = New System.Windows.Forms.HScrollBar()
        Me.ChkBox_Mirror = New System.Windows.Forms.CheckBox()
        Me.pic_graf = New System.Windows.Forms.PictureBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.RB_AssyMix = New System.Windows.Forms.RadioButton()
        Me.RB_ExtremeR = New System.Windows.Forms.RadioButton()
        Me.RB_ExtremeL = New System.Windows.Forms.RadioButton()
        Me.RB_LOGNorm = New System.Windows.Forms.RadioButton()
        Me.RB_Student = New System.Windows.Forms.RadioButton()
        Me.RB_Pearson = New System.Windows.Forms.RadioButton()
        Me.RB_Lorentz = New System.Windows.Forms.RadioButton()
        Me.RB_Logistic = New System.Windows.Forms.RadioButton()
        Me.RB_Laplace = New System.Windows.Forms.RadioButton()
        Me.RB_GaussLor = New System.Windows.Forms.RadioButton()
        Me.RB_Gauss = New System.Windows.Forms.RadioButton()
        Me.RB_Error = New System.Windows.Forms.RadioButton()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.RB_Equation = New System.Windows.Forms.RadioButton()
        Me.RB_PlotFunc = New System.Windows.Forms.RadioButton()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.ChkBox_Blue = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Green = New System.Windows.Forms.CheckBox()
        Me.ChkBox_Red = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GPBox_FuncShapeFact.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.pic_graf, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.34211!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.65789!))
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Ok, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Button_Cancel, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(366, 435)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(163, 29)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Button_Ok
        '
        Me.Button_Ok.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Ok.Location = New System.Drawing.Point(8, 3)
        Me.Button_Ok.Name = "Button_Ok"
        Me.Button_Ok.Size = New System.Drawing.Size(64, 23)
        Me.Button_Ok.TabIndex = 0
        Me.Button_Ok.Text = "&Ok"
        Me.ToolTip1.SetToolTip(Me.Button_Ok, "Store current settings and exit")
        '
        'Button_Cancel
        '
        Me.Button_Cancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Button_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Cancel.Location = New System.Drawing.Point(89, 3)
        Me.Button_Cancel.Name = "Button_Cancel"
        Me.Button_Cancel.Size = New System.Drawing.Size(65, 23)
        Me.Button_Cancel.TabIndex = 1
        Me.Button_Cancel.Text = "&Cancel"
        Me.ToolTip1.SetToolTip(Me.Button_Cancel, "Close dialog box without any changes")
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lbl_maxiter)
        Me.GroupBox1.Controls.Add(Me.HSC_fit_iter)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 12)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(283, 47)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "No. of iterations"
        Me.ToolTip1.SetToolTip(Me.GroupBox1, "Maximum number of iterations for fit approximation")
        '
        'lbl_maxiter
        '
        Me.lbl_maxiter.AutoSize = True
        Me.lbl_maxiter.Location = New System.Drawing.Point(230, 23)
        Me.lbl_maxiter.Name = "lbl_maxiter"
        Me.lbl_maxiter.Size = New System.Drawing.Size(25, 13)
        Me.lbl_maxiter.TabIndex = 1
        Me.lbl_maxiter.Text = "500"
        '
        'HSC_fit_iter
        '
        Me.HSC_fit_iter.LargeChange = 50
        Me.HSC_fit_iter.Location = New System.Drawing.Point(23, 20)
        Me.HSC_fit_iter.Maximum = 1049
        Me.HSC_fit_iter.Minimum = 10
        Me.HSC_fit_iter.Name = "HSC_fit_iter"
        Me.HSC_fit_iter.Size = New System.Drawing.Size(188, 18)
        Me.HSC_fit_iter.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.HSC_fit_iter, "Set the naximum number of iterations allowed")
        Me.HSC_fit_iter.Value = 500
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.lbl_Lorentz)
        Me.GroupBox2.Controls.Add(Me.lbl_Gauss)
        Me.GroupBox2.Controls.Add(Me.HSc_Fit_GLpar)
        Me.GroupBox2.Location = New System.Drawing.Point(7, 65)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(282, 54)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Gauss/Lorentz Ratio"
        Me.ToolTip1.SetToolTip(Me.GroupBox2, "Mix of Gauss and Lorentz fit approximation")
        '
        'lbl_Lorentz
        '
        Me.lbl_Lorentz.AutoSize = True
        Me.lbl_Lorentz.Location = New System.Drawing.Point(213, 26)
        Me.lbl_Lorentz.Name = "lbl_Lorentz"
        Me.lbl_Lorentz.Size = New System.Drawing.Size(65, 13)
        Me.lbl_Lorentz.TabIndex = 2
        Me.lbl_Lorentz.Text = "Lorentz 50%"
        '
        'lbl_Gauss
        '
        Me.lbl_Gauss.AutoSize = True
        Me.lbl_Gauss.Location = New System.Drawing.Point(9, 26)
        Me.lbl_Gauss.Name = "lbl_Gauss"
        Me.lbl_Gauss.Size = New System.Drawing.Size(60, 13)
        Me.lbl_Gauss.TabIndex = 1
        Me.lbl_Gauss.Text = "Gauss 50%"
        '
        'HSc_Fit_GLpar
        '
        Me.HSc_Fit_GLpar.Location = New System.Drawing.Point(70, 23)
        Me.HSc_Fit_GLpar.Maximum = 108
        Me.HSc_Fit_GLpar.Minimum = 1
        Me.HSc_Fit_GLpar.Name = "HSc_Fit_GLpar"
        Me.HSc_Fit_GLpar.Size = New System.Drawing.Size(140, 18)
        Me.HSc_Fit_GLpar.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.HSc_Fit_GLpar, "Set the mix of Gauss- and Lorentz-part")
        Me.HSc_Fit_GLpar.Value = 50
        '
        'GPBox_FuncShapeFact
        '
        Me.GPBox_FuncShapeFact.Controls.Add(Me.lbl_Student)
        Me.GPBox_FuncShapeFact.Controls.Add(Me.lbl_Pearson)
        Me.GPBox_FuncShapeFact.Controls.Add(Me.lbl_Error)
        Me.GPBox_FuncShapeFact.Controls.Add(Me.HSc_Fit_StudentPar)
        Me.GPBox_FuncShapeFact.Controls.Add(Me.HSc_Fit_PearsonPar)
        Me.GPBox_FuncShapeFact.Controls.Add(Me.HSc_Fit_ErrorPar)
        Me.GPBox_FuncShapeFact.Location = New System.Drawing.Point(6, 125)
        Me.GPBox_FuncShapeFact.Name = "GPBox_FuncShapeFact"
        Me.GPBox_FuncShapeFact.Size = New System.Drawing.Size(283, 63)
        Me.GPBox_FuncShapeFact.TabIndex = 3
        Me.GPBox_FuncShapeFact.TabStop = False
        Me.GPBox_FuncShapeFact.Text = "Function Shape-Factor"
        Me.ToolTip1.SetToolTip(Me.GPBox_FuncShapeFact, "Adjust the shape of fit-functions")
        '
        'lbl_Student
        '
        Me.lbl_Student.AutoSize = True
        Me.lbl_Student.Location = New System.Drawing.Point(185, 20)
        Me.lbl_Student.Name = "lbl_Student"
        Me.lbl_Student.Size = New System.Drawing.Size(51, 13)
        Me.lbl_Student.TabIndex = 5
        Me.lbl_Student.Text = "Student's"
        '
        'lbl_Pearson
        '
        Me.lbl_Pearson.AutoSize = True
        Me.lbl_Pearson.Location = New System.Drawing.Point(98, 20)
        Me.lbl_Pearson.Name = "lbl_Pearson"
        Me.lbl_Pearson.Size = New System.Drawing.Size(62, 13)
        Me.lbl_Pearson.TabIndex = 4
        Me.lbl_Pearson.Text = "Pearson VII"
        '
        'lbl_Error
        '
        Me.lbl_Error.AutoSize = True
        Me.lbl_Error.Location = New System.Drawing.Point(9, 20)
        Me.lbl_Error.Name = "lbl_Error"
        Me.lbl_Error.Size = New System.Drawing.Size(29, 13)
        Me.lbl_Error.TabIndex = 3
        Me.lbl_Error.Text = "Error"
        '
        'HSc_Fit_StudentPar
        '
        Me.HSc_Fit_StudentPar.LargeChange = 20
        Me.HSc_Fit_StudentPar.Location = New System.Drawing.Point(188, 38)
        Me.HSc_Fit_StudentPar.Maximum = 119
        Me.HSc_Fit_StudentPar.Minimum = 1
        Me.HSc_Fit_StudentPar.Name = "HSc_Fit_StudentPar"
        Me.HSc_Fit_StudentPar.Size = New System.Drawing.Size(80, 18)
        Me.HSc_Fit_StudentPar.TabIndex = 2
        Me.HSc_Fit_StudentPar.Value = 1
        '
        'HSc_Fit_PearsonPar
        '
        Me.HSc_Fit_PearsonPar.Location = New System.Drawing.Point(101, 38)
        Me.HSc_Fit_PearsonPar.Maximum = 1009
        Me.HSc_Fit_PearsonPar.Minimum = 10
        Me.HSc_Fit_PearsonPar.Name = "HSc_Fit_PearsonPar"
        Me.HSc_Fit_PearsonPar.Size = New System.Drawing.Size(80, 18)
        Me.HSc_Fit_PearsonPar.TabIndex = 1
        Me.HSc_Fit_PearsonPar.Value = 10
        '
        'HSc_Fit_ErrorPar
        '
        Me.HSc_Fit_ErrorPar.LargeChange = 5
        Me.HSc_Fit_ErrorPar.Location = New System.Drawing.Point(12, 38)
        Me.HSc_Fit_ErrorPar.Maximum = 204
        Me.HSc_Fit_ErrorPar.Minimum = 50
        Me.HSc_Fit_ErrorPar.Name = "HSc_Fit_ErrorPar"
        Me.HSc_Fit_ErrorPar.Size = New System.Drawing.Size(80, 18)
        Me.HSc_Fit_ErrorPar.TabIndex = 0
        Me.HSc_Fit_ErrorPar.Value = 50
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label7)
        Me.GroupBox4.Controls.Add(Me.lbl_rho)
        Me.GroupBox4.Controls.Add(Me.HSc_Fit_LOGPar)
        Me.GroupBox4.Controls.Add(Me.ChkBox_Mirror)
        Me.GroupBox4.Location = New System.Drawing.Point(7, 194)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(282, 54)
        Me.GroupBox4.TabIndex = 4
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "LOG-Normal: Asymmetry at Half Maximum"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Symbol", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Label7.Location = New System.Drawing.Point(220, 27)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(20, 13)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "r="
        '
        'lbl_rho
        '
        Me.lbl_rho.AutoSize = True
        Me.lbl_rho.Location = New System.Drawing.Point(245, 27)
        Me.lbl_rho.Name = "lbl_rho"
        Me.lbl_rho.Size = New System.Drawing.Size(13, 13)
        Me.lbl_rho.TabIndex = 2
        Me.lbl_rho.Text = "1"
        '
        'HSc_Fit_LOGPar
        '
        Me.HSc_Fit_LOGPar.Location = New System.Drawing.Point(75, 25)
        Me.HSc_Fit_LOGPar.Maximum = 108
        Me.HSc_Fit_LOGPar.Minimum = 10
        Me.HSc_Fit_LOGPar.Name = "HSc_Fit_LOGPar"
        Me.HSc_Fit_LOGPar.Size = New System.Drawing.Size(135, 18)
        Me.HSc_Fit_LOGPar.TabIndex = 1
        Me.HSc_Fit_LOGPar.Value = 10
        '
        'ChkBox_Mirror
        '
        Me.ChkBox_Mirror.AutoSize = True
        Me.ChkBox_Mirror.Location = New System.Drawing.Point(15, 26)
        Me.ChkBox_Mirror.Name = "ChkBox_Mirror"
        Me.ChkBox_Mirror.Size = New System.Drawing.Size(52, 17)
        Me.ChkBox_Mirror.TabIndex = 0
        Me.ChkBox_Mirror.Text = "Mirror"
        Me.ChkBox_Mirror.UseVisualStyleBackColor = True
        '
        'pic_graf
        '
        Me.pic_graf.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pic_graf.Location = New System.Drawing.Point(299, 12)
        Me.pic_graf.Name = "pic_graf"
        Me.pic_graf.Size = New System.Drawing.Size(230, 249)
        Me.pic_graf.TabIndex = 5
        Me.pic_graf.TabStop = False
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.GroupBox7)
        Me.GroupBox5.Controls.Add(Me.GroupBox6)
        Me.GroupBox5.Location = New System.Drawing.Point(7, 254)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(522, 168)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Curves and Formulas (demonstration)"
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.RB_AssyMix)
        Me.GroupBox7.Controls.Add(Me.RB_ExtremeR)
        Me.GroupBox7.Controls.Add(Me.RB_ExtremeL)
        Me.GroupBox7.Controls.Add(Me.RB_LOGNorm)
        Me.GroupBox7.Controls.Add(Me.RB_Student)
        Me.GroupBox7.Controls.Add(Me.RB_Pearson)
        Me.GroupBox7.Controls.Add(Me.RB_Lorentz)
        Me.GroupBox7.Controls.Add(Me.RB_Logistic)
        Me.GroupBox7.Controls.Add(Me.RB_Laplace)
        Me.GroupBox7.Controls.Add(Me.RB_GaussLor)
        Me.GroupBox7.Controls.Add(Me.RB_Gauss)
        Me.GroupBox7.Controls.Add(Me.RB_Error)
        Me.GroupBox7.Location = New System.Drawing.Point(8, 54)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(506, 108)
        Me.GroupBox7.TabIndex = 2
        Me.GroupBox7.TabStop = False
        '
        'RB_AssyMix
        '
        Me.RB_AssyMix.AutoSize = True
        Me.RB_AssyMix.Enabled = False
        Me.RB_AssyMix.Location = New System.Drawing.Point(390, 84)
        Me.RB_AssyMix.Name = "RB_AssyMix"
        Me.RB_AssyMix.Size = New System.Drawing.Size(97, 17)
        Me.RB_AssyMix.TabIndex = 11
        Me.RB_AssyMix.Text = "Asymmetric Mix"
        Me.RB_AssyMix.UseVisualStyleBackColor = True
        '
        'RB_ExtremeR
        '
        Me.RB_ExtremeR.AutoSize = True
        Me.RB_ExtremeR.Location = New System.Drawing.Point(390, 60)
        Me.RB_ExtremeR.Name = "RB_ExtremeR"
        Me.RB_ExtremeR.Size = New System.Drawing.Size(108, 17)
        Me.RB_ExtremeR.TabIndex = 10
        Me.RB_ExtremeR.Text = "Extreme right _/|_"
        Me.RB_ExtremeR.UseVisualStyleBackColor = True
        '
        'RB_ExtremeL
        '
        Me.RB_ExtremeL.AutoSize = True
        Me.RB_ExtremeL.Location = New System.Drawing.Point(390, 36)
        Me.RB_ExtremeL.Name = "RB_ExtremeL"
        Me.RB_ExtremeL.Size = New System.Drawing.Size(102, 17)
        Me.RB_ExtremeL.TabIndex = 9
        Me.RB_ExtremeL.Text = "Extreme left _|\_"
        Me.RB_ExtremeL.UseVisualStyleBackColor = True
        '
        'RB_LOGNorm
        '
        Me.RB_LOGNorm.AutoSize = True
        Me.RB_LOGNorm.Location = New System.Drawing.Point(390, 12)
        Me.RB_LOGNorm.Name = "RB_LOGNorm"
        Me.RB_LOGNorm.Size = New System.Drawing.Size(83, 17)
        Me.RB_LOGNorm.TabIndex = 8
        Me.RB_LOGNorm.Text = "LOG-Normal"
        Me.RB_LOGNorm.UseVisualStyleBackColor = True
        '
        'RB_Student
        '
        Me.RB_Student.AutoSize = True
        Me.RB_Student.Location = New System.Drawing.Point(200, 84)
        Me.RB_Student.Name = "RB_Student"
        Me.RB_Student.Size = New System.Drawing.Size(117, 17)
        Me.RB_Student.TabIndex = 7
        Me.RB_Student.Text = "Student-Distribution"
        Me.RB_Student.UseVisualStyleBackColor = True
        '
        'RB_Pearson
        '
        Me.RB_Pearson.AutoSize = True
        Me.RB_Pearson.Location = New System.Drawing.Point(200, 60)
        Me.RB_Pearson.Name = "RB_Pearson"
        Me.RB_Pearson.Size = New System.Drawing.Size(80, 17)
        Me.RB_Pearson.TabIndex = 6
        Me.RB_Pearson.Text = "Pearson VII"
        Me.RB_Pearson.UseVisualStyleBackColor = True
        '
        'RB_Lorentz
        '
        Me.RB_Lorentz.AutoSize = True
        Me.RB_Lorentz.Location = New System.Drawing.Point(200, 36)
        Me.RB_Lorentz.Name = "RB_Lorentz"
        Me.RB_Lorentz.Size = New System.Drawing.Size(116, 17)
        Me.RB_Lorentz.TabIndex = 5
        Me.RB_Lorentz.Text = "Lorentzian Peak-Fit"
        Me.RB_Lorentz.UseVisualStyleBackColor = True
        '
        'RB_Logistic
        '
        Me.RB_Logistic.AutoSize = True
        Me.RB_Logistic.Location = New System.Drawing.Point(200, 12)
        Me.RB_Logistic.Name = "RB_Logistic"
        Me.RB_Logistic.Size = New System.Drawing.Size(103, 17)
        Me.RB_Logistic.TabIndex = 4
        Me.RB_Logistic.Text = "Logistic Peak-Fit"
        Me.RB_Logistic.UseVisualStyleBackColor = True
        '
        'RB_Laplace
        '
        Me.RB_Laplace.AutoSize = True
        Me.RB_Laplace.Location = New System.Drawing.Point(10, 84)
        Me.RB_Laplace.Name = "RB_Laplace"
        Me.RB_Laplace.Size = New System.Drawing.Size(105, 17)
        Me.RB_Laplace.TabIndex = 3
        Me.RB_Laplace.Text = "Laplace Peak-Fit"
        Me.RB_Laplace.UseVisualStyleBackColor = True
        '
        'RB_GaussLor
        '
        Me.RB_GaussLor.AutoSize = True
        Me.RB_GaussLor.Location = New System.Drawing.Point(10, 60)
        Me.RB_GaussLor.Name = "RB_GaussLor"
        Me.RB_GaussLor.Size = New System.Drawing.Size(112, 17)
        Me.RB_GaussLor.TabIndex = 2
        Me.RB_GaussLor.Text = "Gauss-Lorentz Mix"
        Me.RB_GaussLor.UseVisualStyleBackColor = True
        '
        'RB_Gauss
        '
        Me.RB_Gauss.AutoSize = True
        Me.RB_Gauss.Location = New System.Drawing.Point(10, 36)
        Me.RB_Gauss.Name = "RB_Gauss"
        Me.RB_Gauss.Size = New System.Drawing.Size(111, 17)
        Me.RB_Gauss.TabIndex = 1
        Me.RB_Gauss.Text = "Gaussian Peak-Fit"
        Me.RB_Gauss.UseVisualStyleBackColor = True
        '
        'RB_Error
        '
        Me.RB_Error.AutoSize = True
        Me.RB_Error.Location = New System.Drawing.Point(10, 12)
        Me.RB_Error.Name = "RB_Error"
        Me.RB_Error.Size = New System.Drawing.Size(91, 17)
        Me.RB_Error.TabIndex = 0
        Me.RB_Error.Text = "Error Function"
        Me.RB_Error.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.RB_Equation)
        Me.GroupBox6.Controls.Add(Me.RB_PlotFunc)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 19)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(317, 35)
        Me.GroupBox6.TabIndex = 0
        Me.GroupBox6.TabStop = False
        '
        'RB_Equation
        '
        Me.RB_Equation.AutoSize = True
        Me.RB_Equation.Location = New System.Drawing.Point(200, 12)
        Me.RB_Equation.Name = "RB_Equation"
        Me.RB_Equation.Size = New System.Drawing.Size(97, 17)
        Me.RB_Equation.TabIndex = 1
        Me.RB_Equation.Text = "Show &Equation"
        Me.RB_Equation.UseVisualStyleBackColor = True
        '
        'RB_PlotFunc
        '
        Me.RB_PlotFunc.AutoSize = True
        Me.RB_PlotFunc.Checked = True
        Me.RB_PlotFunc.Location = New System.Drawing.Point(10, 12)
        Me.RB_PlotFunc.Name = "RB_PlotFunc"
        Me.RB_PlotFunc.Size = New System.Drawing.Size(132, 17)
        Me.RB_PlotFunc.TabIndex = 0
        Me.RB_PlotFunc.TabStop = True
        Me.RB_PlotFunc.Text = "Show (Example) Cur&ve"
        Me.RB_PlotFunc.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.ChkBox_Blue)
        Me.GroupBox3.Controls.Add(Me.ChkBox_Green)
        Me.GroupBox3.Controls.Add(Me.ChkBox_Red)
        Me.GroupBox3.Location = New System.Drawing.Point(7, 422)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(282, 42)
        Me.GroupBox3.TabIndex = 7
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Fit-Line Color"
        Me.ToolTip1.SetToolTip(Me.GroupBox3, "RGB-Color mix of fit-line")
        '
        'ChkBox_Blue
        '
        Me.ChkBox_Blue.AutoSize = True
        Me.ChkBox_Blue.Location = New System.Drawing.Point(220, 19)
        Me.ChkBox_Blue.Name = "ChkBox_Blue"
        Me.ChkBox_Blue.Size = New System.Drawing.Size(47, 17)
        Me.ChkBox_Blue.TabIndex = 2
        Me.ChkBox_Blue.Text = "Blue"
        Me.ChkBox_Blue.UseVisualStyleBackColor = True
        '
        'ChkBox_Green
        '
        Me.ChkBox_Green.AutoSize = True
        Me.ChkBox_Green.Location = New System.Drawing.Point(120, 19)
        Me.ChkBox_Green.Name = "ChkBox_Green"
        Me.ChkBox_Green.Size = New System.Drawing.Size(55, 17)
        Me.ChkBox_Green.TabIndex = 1
        Me.ChkBox_Green.Text = "Green"
        Me.ChkBox_Green.UseVisualStyleBackColor = True
        '
        'ChkBox_Red
        '
        Me.ChkBox_Red.AutoSize = True
        Me.ChkBox_Red.Location = New System.Drawing.Point(20, 19)
        Me.ChkBox_Red.Name = "ChkBox_Red"
        Me.ChkBox_Red.Size = New System.Drawing.Size(46, 17)
        Me.ChkBox_Red.TabIndex = 0
        Me.ChkBox_Red.Text = "Red"
        Me.ChkBox_Red.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'FitParameter
        '
        Me.AcceptButton = Me.Button_Ok
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Cancel
        Me.ClientSize = New System.Drawing.Size(536, 472)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox5)
        Me.Controls.Add(Me.pic_graf)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.GPBox_FuncShapeFact)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FitParameter"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Fit-Parameter Adjustment"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GPBox_FuncShapeFact.ResumeLayout(False)
        Me.GPBox_FuncShapeFact.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.pic_graf, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Button_Ok As System.Windows.Forms.Button
    Friend WithEvents Button_Cancel As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents HSC_fit_iter As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Lorentz As System.Windows.Forms.Label
    Friend WithEvents lbl_Gauss As System.Windows.Forms.Label
    Friend WithEvents HSc_Fit_GLpar As System.Windows.Forms.HScrollBar
    Friend WithEvents GPBox_FuncShapeFact As System.Windows.Forms.GroupBox
    Friend WithEvents lbl_Student As System.Windows.Forms.Label
    Friend WithEvents lbl_Pearson As System.Windows.Forms.Label
    Friend WithEvents lbl_Error As System.Windows.Forms.Label
    Friend WithEvents HSc_Fit_StudentPar As System.Windows.Forms.HScrollBar
    Friend WithEvents HSc_Fit_PearsonPar As System.Windows.Forms.HScrollBar
    Friend WithEvents HSc_Fit_ErrorPar As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lbl_rho As System.Windows.Forms.Label
    Friend WithEvents HSc_Fit_LOGPar As System.Windows.Forms.HScrollBar
    Friend WithEvents ChkBox_Mirror As System.Windows.Forms.CheckBox
    Friend WithEvents pic_graf As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_maxiter As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Equation As System.Windows.Forms.RadioButton
    Friend WithEvents RB_PlotFunc As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents RB_Laplace As System.Windows.Forms.RadioButton
    Friend WithEvents RB_GaussLor As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Gauss As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Error As System.Windows.Forms.RadioButton
    Friend WithEvents RB_AssyMix As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ExtremeR As System.Windows.Forms.RadioButton
    Friend WithEvents RB_ExtremeL As System.Windows.Forms.RadioButton
    Friend WithEvents RB_LOGNorm As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Student As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Pearson As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Lorentz As System.Windows.Forms.RadioButton
    Friend WithEvents RB_Logistic As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents ChkBox_Blue As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Green As System.Windows.Forms.CheckBox
    Friend WithEvents ChkBox_Red As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
