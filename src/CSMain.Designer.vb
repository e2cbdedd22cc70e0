<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSMain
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

    'One label and one text box for each datacard input; the text boxes from Tumor Size on
    'carry their code table number in Tag.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblSite = New System.Windows.Forms.Label
        Me.txtSite = New System.Windows.Forms.TextBox
        Me.lblHistology = New System.Windows.Forms.Label
        Me.txtHistology = New System.Windows.Forms.TextBox
        Me.lblBehavior = New System.Windows.Forms.Label
        Me.txtBehavior = New System.Windows.Forms.TextBox
        Me.lblGrade = New System.Windows.Forms.Label
        Me.txtGrade = New System.Windows.Forms.TextBox
        Me.lblYear = New System.Windows.Forms.Label
        Me.txtYear = New System.Windows.Forms.TextBox
        Me.lblCSVersion = New System.Windows.Forms.Label
        Me.txtCSVersion = New System.Windows.Forms.TextBox
        Me.lblAge = New System.Windows.Forms.Label
        Me.txtAge = New System.Windows.Forms.TextBox
        Me.lblLVI = New System.Windows.Forms.Label
        Me.txtLVI = New System.Windows.Forms.TextBox
        Me.lblTumorSize = New System.Windows.Forms.Label
        Me.txtTumorSize = New System.Windows.Forms.TextBox
        Me.lblExtension = New System.Windows.Forms.Label
        Me.txtExtension = New System.Windows.Forms.TextBox
        Me.lblExtensionEval = New System.Windows.Forms.Label
        Me.txtExtensionEval = New System.Windows.Forms.TextBox
        Me.lblLymphNodes = New System.Windows.Forms.Label
        Me.txtLymphNodes = New System.Windows.Forms.TextBox
        Me.lblNodesEval = New System.Windows.Forms.Label
        Me.txtNodesEval = New System.Windows.Forms.TextBox
        Me.lblNodesPositive = New System.Windows.Forms.Label
        Me.txtNodesPositive = New System.Windows.Forms.TextBox
        Me.lblNodesExamined = New System.Windows.Forms.Label
        Me.txtNodesExamined = New System.Windows.Forms.TextBox
        Me.lblMetsAtDX = New System.Windows.Forms.Label
        Me.txtMetsAtDX = New System.Windows.Forms.TextBox
        Me.lblMetsEval = New System.Windows.Forms.Label
        Me.txtMetsEval = New System.Windows.Forms.TextBox
        Me.lblSSF1 = New System.Windows.Forms.Label
        Me.txtSSF1 = New System.Windows.Forms.TextBox
        Me.lblSSF2 = New System.Windows.Forms.Label
        Me.txtSSF2 = New System.Windows.Forms.TextBox
        Me.lblSSF3 = New System.Windows.Forms.Label
        Me.txtSSF3 = New System.Windows.Forms.TextBox
        Me.lblSSF4 = New System.Windows.Forms.Label
        Me.txtSSF4 = New System.Windows.Forms.TextBox
        Me.lblSSF5 = New System.Windows.Forms.Label
        Me.txtSSF5 = New System.Windows.Forms.TextBox
        Me.lblSSF6 = New System.Windows.Forms.Label
        Me.txtSSF6 = New System.Windows.Forms.TextBox
        Me.lblSSF7 = New System.Windows.Forms.Label
        Me.txtSSF7 = New System.Windows.Forms.TextBox
        Me.lblSSF8 = New System.Windows.Forms.Label
        Me.txtSSF8 = New System.Windows.Forms.TextBox
        Me.lblSSF9 = New System.Windows.Forms.Label
        Me.txtSSF9 = New System.Windows.Forms.TextBox
        Me.lblSSF10 = New System.Windows.Forms.Label
        Me.txtSSF10 = New System.Windows.Forms.TextBox
        Me.lblSSF11 = New System.Windows.Forms.Label
        Me.txtSSF11 = New System.Windows.Forms.TextBox
        Me.lblSSF12 = New System.Windows.Forms.Label
        Me.txtSSF12 = New System.Windows.Forms.TextBox
        Me.lblSSF13 = New System.Windows.Forms.Label
        Me.txtSSF13 = New System.Windows.Forms.TextBox
        Me.lblSSF14 = New System.Windows.Forms.Label
        Me.txtSSF14 = New System.Windows.Forms.TextBox
        Me.lblSSF15 = New System.Windows.Forms.Label
        Me.txtSSF15 = New System.Windows.Forms.TextBox
        Me.lblSSF16 = New System.Windows.Forms.Label
        Me.txtSSF16 = New System.Windows.Forms.TextBox
        Me.lblSSF17 = New System.Windows.Forms.Label
        Me.txtSSF17 = New System.Windows.Forms.TextBox
        Me.lblSSF18 = New System.Windows.Forms.Label
        Me.txtSSF18 = New System.Windows.Forms.TextBox
        Me.lblSSF19 = New System.Windows.Forms.Label
        Me.txtSSF19 = New System.Windows.Forms.TextBox
        Me.lblSSF20 = New System.Windows.Forms.Label
        Me.txtSSF20 = New System.Windows.Forms.TextBox
        Me.lblSSF21 = New System.Windows.Forms.Label
        Me.txtSSF21 = New System.Windows.Forms.TextBox
        Me.lblSSF22 = New System.Windows.Forms.Label
        Me.txtSSF22 = New System.Windows.Forms.TextBox
        Me.lblSSF23 = New System.Windows.Forms.Label
        Me.txtSSF23 = New System.Windows.Forms.TextBox
        Me.lblSSF24 = New System.Windows.Forms.Label
        Me.txtSSF24 = New System.Windows.Forms.TextBox
        Me.lblSSF25 = New System.Windows.Forms.Label
        Me.txtSSF25 = New System.Windows.Forms.TextBox
        Me.lblHint = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.SuspendLayout()
        Me.lblSite.AutoSize = True
        Me.lblSite.Location = New System.Drawing.Point(12, 15)
        Me.lblSite.Name = "lblSite"
        Me.lblSite.Text = "Primary Site"
        Me.txtSite.Location = New System.Drawing.Point(127, 12)
        Me.txtSite.MaxLength = 4
        Me.txtSite.Name = "txtSite"
        Me.txtSite.Size = New System.Drawing.Size(60, 20)
        Me.txtSite.TabIndex = 0
        Me.lblHistology.AutoSize = True
        Me.lblHistology.Location = New System.Drawing.Point(12, 41)
        Me.lblHistology.Name = "lblHistology"
        Me.lblHistology.Text = "Histology"
        Me.txtHistology.Location = New System.Drawing.Point(127, 38)
        Me.txtHistology.MaxLength = 4
        Me.txtHistology.Name = "txtHistology"
        Me.txtHistology.Size = New System.Drawing.Size(60, 20)
        Me.txtHistology.TabIndex = 1
        Me.lblBehavior.AutoSize = True
        Me.lblBehavior.Location = New System.Drawing.Point(12, 67)
        Me.lblBehavior.Name = "lblBehavior"
        Me.lblBehavior.Text = "Behavior"
        Me.txtBehavior.Location = New System.Drawing.Point(127, 64)
        Me.txtBehavior.MaxLength = 1
        Me.txtBehavior.Name = "txtBehavior"
        Me.txtBehavior.Size = New System.Drawing.Size(60, 20)
        Me.txtBehavior.TabIndex = 2
        Me.lblGrade.AutoSize = True
        Me.lblGrade.Location = New System.Drawing.Point(12, 93)
        Me.lblGrade.Name = "lblGrade"
        Me.lblGrade.Text = "Grade"
        Me.txtGrade.Location = New System.Drawing.Point(127, 90)
        Me.txtGrade.MaxLength = 1
        Me.txtGrade.Name = "txtGrade"
        Me.txtGrade.Size = New System.Drawing.Size(60, 20)
        Me.txtGrade.TabIndex = 3
        Me.lblYear.AutoSize = True
        Me.lblYear.Location = New System.Drawing.Point(12, 119)
        Me.lblYear.Name = "lblYear"
        Me.lblYear.Text = "Year of Diagnosis"
        Me.txtYear.Location = New System.Drawing.Point(127, 116)
        Me.txtYear.MaxLength = 4
        Me.txtYear.Name = "txtYear"
        Me.txtYear.Size = New System.Drawing.Size(60, 20)
        Me.txtYear.TabIndex = 4
        Me.lblCSVersion.AutoSize = True
        Me.lblCSVersion.Location = New System.Drawing.Point(12, 145)
        Me.lblCSVersion.Name = "lblCSVersion"
        Me.lblCSVersion.Text = "CS Version Original"
        Me.txtCSVersion.Location = New System.Drawing.Point(127, 142)
        Me.txtCSVersion.MaxLength = 6
        Me.txtCSVersion.Name = "txtCSVersion"
        Me.txtCSVersion.Size = New System.Drawing.Size(60, 20)
        Me.txtCSVersion.TabIndex = 5
        Me.lblAge.AutoSize = True
        Me.lblAge.Location = New System.Drawing.Point(12, 171)
        Me.lblAge.Name = "lblAge"
        Me.lblAge.Text = "Age at Diagnosis"
        Me.txtAge.Location = New System.Drawing.Point(127, 168)
        Me.txtAge.MaxLength = 3
        Me.txtAge.Name = "txtAge"
        Me.txtAge.Size = New System.Drawing.Size(60, 20)
        Me.txtAge.TabIndex = 6
        Me.lblLVI.AutoSize = True
        Me.lblLVI.Location = New System.Drawing.Point(12, 197)
        Me.lblLVI.Name = "lblLVI"
        Me.lblLVI.Text = "LVI"
        Me.txtLVI.Location = New System.Drawing.Point(127, 194)
        Me.txtLVI.MaxLength = 1
        Me.txtLVI.Name = "txtLVI"
        Me.txtLVI.Size = New System.Drawing.Size(60, 20)
        Me.txtLVI.TabIndex = 7
        Me.lblTumorSize.AutoSize = True
        Me.lblTumorSize.Location = New System.Drawing.Point(12, 223)
        Me.lblTumorSize.Name = "lblTumorSize"
        Me.lblTumorSize.Text = "Tumor Size"
        Me.txtTumorSize.Location = New System.Drawing.Point(127, 220)
        Me.txtTumorSize.MaxLength = 3
        Me.txtTumorSize.Name = "txtTumorSize"
        Me.txtTumorSize.Size = New System.Drawing.Size(60, 20)
        Me.txtTumorSize.TabIndex = 8
        Me.txtTumorSize.Tag = SIZ
        Me.lblExtension.AutoSize = True
        Me.lblExtension.Location = New System.Drawing.Point(12, 249)
        Me.lblExtension.Name = "lblExtension"
        Me.lblExtension.Text = "Extension"
        Me.txtExtension.Location = New System.Drawing.Point(127, 246)
        Me.txtExtension.MaxLength = 3
        Me.txtExtension.Name = "txtExtension"
        Me.txtExtension.Size = New System.Drawing.Size(60, 20)
        Me.txtExtension.TabIndex = 9
        Me.txtExtension.Tag = EXT
        Me.lblExtensionEval.AutoSize = True
        Me.lblExtensionEval.Location = New System.Drawing.Point(12, 275)
        Me.lblExtensionEval.Name = "lblExtensionEval"
        Me.lblExtensionEval.Text = "Extension Eval"
        Me.txtExtensionEval.Location = New System.Drawing.Point(127, 272)
        Me.txtExtensionEval.MaxLength = 1
        Me.txtExtensionEval.Name = "txtExtensionEval"
        Me.txtExtensionEval.Size = New System.Drawing.Size(60, 20)
        Me.txtExtensionEval.TabIndex = 10
        Me.txtExtensionEval.Tag = EXTEVAL
        Me.lblLymphNodes.AutoSize = True
        Me.lblLymphNodes.Location = New System.Drawing.Point(12, 301)
        Me.lblLymphNodes.Name = "lblLymphNodes"
        Me.lblLymphNodes.Text = "Lymph Nodes"
        Me.txtLymphNodes.Location = New System.Drawing.Point(127, 298)
        Me.txtLymphNodes.MaxLength = 3
        Me.txtLymphNodes.Name = "txtLymphNodes"
        Me.txtLymphNodes.Size = New System.Drawing.Size(60, 20)
        Me.txtLymphNodes.TabIndex = 11
        Me.txtLymphNodes.Tag = NODES
        Me.lblNodesEval.AutoSize = True
        Me.lblNodesEval.Location = New System.Drawing.Point(12, 327)
        Me.lblNodesEval.Name = "lblNodesEval"
        Me.lblNodesEval.Text = "Nodes Eval"
        Me.txtNodesEval.Location = New System.Drawing.Point(127, 324)
        Me.txtNodesEval.MaxLength = 1
        Me.txtNodesEval.Name = "txtNodesEval"
        Me.txtNodesEval.Size = New System.Drawing.Size(60, 20)
        Me.txtNodesEval.TabIndex = 12
        Me.txtNodesEval.Tag = LNEVAL
        Me.lblNodesPositive.AutoSize = True
        Me.lblNodesPositive.Location = New System.Drawing.Point(12, 353)
        Me.lblNodesPositive.Name = "lblNodesPositive"
        Me.lblNodesPositive.Text = "Nodes Positive"
        Me.txtNodesPositive.Location = New System.Drawing.Point(127, 350)
        Me.txtNodesPositive.MaxLength = 2
        Me.txtNodesPositive.Name = "txtNodesPositive"
        Me.txtNodesPositive.Size = New System.Drawing.Size(60, 20)
        Me.txtNodesPositive.TabIndex = 13
        Me.txtNodesPositive.Tag = LNPOS
        Me.lblNodesExamined.AutoSize = True
        Me.lblNodesExamined.Location = New System.Drawing.Point(212, 15)
        Me.lblNodesExamined.Name = "lblNodesExamined"
        Me.lblNodesExamined.Text = "Nodes Examined"
        Me.txtNodesExamined.Location = New System.Drawing.Point(327, 12)
        Me.txtNodesExamined.MaxLength = 2
        Me.txtNodesExamined.Name = "txtNodesExamined"
        Me.txtNodesExamined.Size = New System.Drawing.Size(60, 20)
        Me.txtNodesExamined.TabIndex = 14
        Me.txtNodesExamined.Tag = LNEXAM
        Me.lblMetsAtDX.AutoSize = True
        Me.lblMetsAtDX.Location = New System.Drawing.Point(212, 41)
        Me.lblMetsAtDX.Name = "lblMetsAtDX"
        Me.lblMetsAtDX.Text = "Mets at DX"
        Me.txtMetsAtDX.Location = New System.Drawing.Point(327, 38)
        Me.txtMetsAtDX.MaxLength = 2
        Me.txtMetsAtDX.Name = "txtMetsAtDX"
        Me.txtMetsAtDX.Size = New System.Drawing.Size(60, 20)
        Me.txtMetsAtDX.TabIndex = 15
        Me.txtMetsAtDX.Tag = METS
        Me.lblMetsEval.AutoSize = True
        Me.lblMetsEval.Location = New System.Drawing.Point(212, 67)
        Me.lblMetsEval.Name = "lblMetsEval"
        Me.lblMetsEval.Text = "Mets Eval"
        Me.txtMetsEval.Location = New System.Drawing.Point(327, 64)
        Me.txtMetsEval.MaxLength = 1
        Me.txtMetsEval.Name = "txtMetsEval"
        Me.txtMetsEval.Size = New System.Drawing.Size(60, 20)
        Me.txtMetsEval.TabIndex = 16
        Me.txtMetsEval.Tag = METSEVAL
        Me.lblSSF1.AutoSize = True
        Me.lblSSF1.Location = New System.Drawing.Point(212, 93)
        Me.lblSSF1.Name = "lblSSF1"
        Me.lblSSF1.Text = "SSF1"
        Me.txtSSF1.Location = New System.Drawing.Point(327, 90)
        Me.txtSSF1.MaxLength = 3
        Me.txtSSF1.Name = "txtSSF1"
        Me.txtSSF1.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF1.TabIndex = 17
        Me.txtSSF1.Tag = SSF1
        Me.lblSSF2.AutoSize = True
        Me.lblSSF2.Location = New System.Drawing.Point(212, 119)
        Me.lblSSF2.Name = "lblSSF2"
        Me.lblSSF2.Text = "SSF2"
        Me.txtSSF2.Location = New System.Drawing.Point(327, 116)
        Me.txtSSF2.MaxLength = 3
        Me.txtSSF2.Name = "txtSSF2"
        Me.txtSSF2.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF2.TabIndex = 18
        Me.txtSSF2.Tag = SSF2
        Me.lblSSF3.AutoSize = True
        Me.lblSSF3.Location = New System.Drawing.Point(212, 145)
        Me.lblSSF3.Name = "lblSSF3"
        Me.lblSSF3.Text = "SSF3"
        Me.txtSSF3.Location = New System.Drawing.Point(327, 142)
        Me.txtSSF3.MaxLength = 3
        Me.txtSSF3.Name = "txtSSF3"
        Me.txtSSF3.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF3.TabIndex = 19
        Me.txtSSF3.Tag = SSF3
        Me.lblSSF4.AutoSize = True
        Me.lblSSF4.Location = New System.Drawing.Point(212, 171)
        Me.lblSSF4.Name = "lblSSF4"
        Me.lblSSF4.Text = "SSF4"
        Me.txtSSF4.Location = New System.Drawing.Point(327, 168)
        Me.txtSSF4.MaxLength = 3
        Me.txtSSF4.Name = "txtSSF4"
        Me.txtSSF4.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF4.TabIndex = 20
        Me.txtSSF4.Tag = SSF4
        Me.lblSSF5.AutoSize = True
        Me.lblSSF5.Location = New System.Drawing.Point(212, 197)
        Me.lblSSF5.Name = "lblSSF5"
        Me.lblSSF5.Text = "SSF5"
        Me.txtSSF5.Location = New System.Drawing.Point(327, 194)
        Me.txtSSF5.MaxLength = 3
        Me.txtSSF5.Name = "txtSSF5"
        Me.txtSSF5.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF5.TabIndex = 21
        Me.txtSSF5.Tag = SSF5
        Me.lblSSF6.AutoSize = True
        Me.lblSSF6.Location = New System.Drawing.Point(212, 223)
        Me.lblSSF6.Name = "lblSSF6"
        Me.lblSSF6.Text = "SSF6"
        Me.txtSSF6.Location = New System.Drawing.Point(327, 220)
        Me.txtSSF6.MaxLength = 3
        Me.txtSSF6.Name = "txtSSF6"
        Me.txtSSF6.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF6.TabIndex = 22
        Me.txtSSF6.Tag = SSF6
        Me.lblSSF7.AutoSize = True
        Me.lblSSF7.Location = New System.Drawing.Point(212, 249)
        Me.lblSSF7.Name = "lblSSF7"
        Me.lblSSF7.Text = "SSF7"
        Me.txtSSF7.Location = New System.Drawing.Point(327, 246)
        Me.txtSSF7.MaxLength = 3
        Me.txtSSF7.Name = "txtSSF7"
        Me.txtSSF7.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF7.TabIndex = 23
        Me.txtSSF7.Tag = SSF7
        Me.lblSSF8.AutoSize = True
        Me.lblSSF8.Location = New System.Drawing.Point(212, 275)
        Me.lblSSF8.Name = "lblSSF8"
        Me.lblSSF8.Text = "SSF8"
        Me.txtSSF8.Location = New System.Drawing.Point(327, 272)
        Me.txtSSF8.MaxLength = 3
        Me.txtSSF8.Name = "txtSSF8"
        Me.txtSSF8.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF8.TabIndex = 24
        Me.txtSSF8.Tag = SSF8
        Me.lblSSF9.AutoSize = True
        Me.lblSSF9.Location = New System.Drawing.Point(212, 301)
        Me.lblSSF9.Name = "lblSSF9"
        Me.lblSSF9.Text = "SSF9"
        Me.txtSSF9.Location = New System.Drawing.Point(327, 298)
        Me.txtSSF9.MaxLength = 3
        Me.txtSSF9.Name = "txtSSF9"
        Me.txtSSF9.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF9.TabIndex = 25
        Me.txtSSF9.Tag = SSF9
        Me.lblSSF10.AutoSize = True
        Me.lblSSF10.Location = New System.Drawing.Point(212, 327)
        Me.lblSSF10.Name = "lblSSF10"
        Me.lblSSF10.Text = "SSF10"
        Me.txtSSF10.Location = New System.Drawing.Point(327, 324)
        Me.txtSSF10.MaxLength = 3
        Me.txtSSF10.Name = "txtSSF10"
        Me.txtSSF10.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF10.TabIndex = 26
        Me.txtSSF10.Tag = SSF10
        Me.lblSSF11.AutoSize = True
        Me.lblSSF11.Location = New System.Drawing.Point(212, 353)
        Me.lblSSF11.Name = "lblSSF11"
        Me.lblSSF11.Text = "SSF11"
        Me.txtSSF11.Location = New System.Drawing.Point(327, 350)
        Me.txtSSF11.MaxLength = 3
        Me.txtSSF11.Name = "txtSSF11"
        Me.txtSSF11.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF11.TabIndex = 27
        Me.txtSSF11.Tag = SSF11
        Me.lblSSF12.AutoSize = True
        Me.lblSSF12.Location = New System.Drawing.Point(412, 15)
        Me.lblSSF12.Name = "lblSSF12"
        Me.lblSSF12.Text = "SSF12"
        Me.txtSSF12.Location = New System.Drawing.Point(527, 12)
        Me.txtSSF12.MaxLength = 3
        Me.txtSSF12.Name = "txtSSF12"
        Me.txtSSF12.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF12.TabIndex = 28
        Me.txtSSF12.Tag = SSF12
        Me.lblSSF13.AutoSize = True
        Me.lblSSF13.Location = New System.Drawing.Point(412, 41)
        Me.lblSSF13.Name = "lblSSF13"
        Me.lblSSF13.Text = "SSF13"
        Me.txtSSF13.Location = New System.Drawing.Point(527, 38)
        Me.txtSSF13.MaxLength = 3
        Me.txtSSF13.Name = "txtSSF13"
        Me.txtSSF13.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF13.TabIndex = 29
        Me.txtSSF13.Tag = SSF13
        Me.lblSSF14.AutoSize = True
        Me.lblSSF14.Location = New System.Drawing.Point(412, 67)
        Me.lblSSF14.Name = "lblSSF14"
        Me.lblSSF14.Text = "SSF14"
        Me.txtSSF14.Location = New System.Drawing.Point(527, 64)
        Me.txtSSF14.MaxLength = 3
        Me.txtSSF14.Name = "txtSSF14"
        Me.txtSSF14.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF14.TabIndex = 30
        Me.txtSSF14.Tag = SSF14
        Me.lblSSF15.AutoSize = True
        Me.lblSSF15.Location = New System.Drawing.Point(412, 93)
        Me.lblSSF15.Name = "lblSSF15"
        Me.lblSSF15.Text = "SSF15"
        Me.txtSSF15.Location = New System.Drawing.Point(527, 90)
        Me.txtSSF15.MaxLength = 3
        Me.txtSSF15.Name = "txtSSF15"
        Me.txtSSF15.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF15.TabIndex = 31
        Me.txtSSF15.Tag = SSF15
        Me.lblSSF16.AutoSize = True
        Me.lblSSF16.Location = New System.Drawing.Point(412, 119)
        Me.lblSSF16.Name = "lblSSF16"
        Me.lblSSF16.Text = "SSF16"
        Me.txtSSF16.Location = New System.Drawing.Point(527, 116)
        Me.txtSSF16.MaxLength = 3
        Me.txtSSF16.Name = "txtSSF16"
        Me.txtSSF16.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF16.TabIndex = 32
        Me.txtSSF16.Tag = SSF16
        Me.lblSSF17.AutoSize = True
        Me.lblSSF17.Location = New System.Drawing.Point(412, 145)
        Me.lblSSF17.Name = "lblSSF17"
        Me.lblSSF17.Text = "SSF17"
        Me.txtSSF17.Location = New System.Drawing.Point(527, 142)
        Me.txtSSF17.MaxLength = 3
        Me.txtSSF17.Name = "txtSSF17"
        Me.txtSSF17.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF17.TabIndex = 33
        Me.txtSSF17.Tag = SSF17
        Me.lblSSF18.AutoSize = True
        Me.lblSSF18.Location = New System.Drawing.Point(412, 171)
        Me.lblSSF18.Name = "lblSSF18"
        Me.lblSSF18.Text = "SSF18"
        Me.txtSSF18.Location = New System.Drawing.Point(527, 168)
        Me.txtSSF18.MaxLength = 3
        Me.txtSSF18.Name = "txtSSF18"
        Me.txtSSF18.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF18.TabIndex = 34
        Me.txtSSF18.Tag = SSF18
        Me.lblSSF19.AutoSize = True
        Me.lblSSF19.Location = New System.Drawing.Point(412, 197)
        Me.lblSSF19.Name = "lblSSF19"
        Me.lblSSF19.Text = "SSF19"
        Me.txtSSF19.Location = New System.Drawing.Point(527, 194)
        Me.txtSSF19.MaxLength = 3
        Me.txtSSF19.Name = "txtSSF19"
        Me.txtSSF19.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF19.TabIndex = 35
        Me.txtSSF19.Tag = SSF19
        Me.lblSSF20.AutoSize = True
        Me.lblSSF20.Location = New System.Drawing.Point(412, 223)
        Me.lblSSF20.Name = "lblSSF20"
        Me.lblSSF20.Text = "SSF20"
        Me.txtSSF20.Location = New System.Drawing.Point(527, 220)
        Me.txtSSF20.MaxLength = 3
        Me.txtSSF20.Name = "txtSSF20"
        Me.txtSSF20.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF20.TabIndex = 36
        Me.txtSSF20.Tag = SSF20
        Me.lblSSF21.AutoSize = True
        Me.lblSSF21.Location = New System.Drawing.Point(412, 249)
        Me.lblSSF21.Name = "lblSSF21"
        Me.lblSSF21.Text = "SSF21"
        Me.txtSSF21.Location = New System.Drawing.Point(527, 246)
        Me.txtSSF21.MaxLength = 3
        Me.txtSSF21.Name = "txtSSF21"
        Me.txtSSF21.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF21.TabIndex = 37
        Me.txtSSF21.Tag = SSF21
        Me.lblSSF22.AutoSize = True
        Me.lblSSF22.Location = New System.Drawing.Point(412, 275)
        Me.lblSSF22.Name = "lblSSF22"
        Me.lblSSF22.Text = "SSF22"
        Me.txtSSF22.Location = New System.Drawing.Point(527, 272)
        Me.txtSSF22.MaxLength = 3
        Me.txtSSF22.Name = "txtSSF22"
        Me.txtSSF22.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF22.TabIndex = 38
        Me.txtSSF22.Tag = SSF22
        Me.lblSSF23.AutoSize = True
        Me.lblSSF23.Location = New System.Drawing.Point(412, 301)
        Me.lblSSF23.Name = "lblSSF23"
        Me.lblSSF23.Text = "SSF23"
        Me.txtSSF23.Location = New System.Drawing.Point(527, 298)
        Me.txtSSF23.MaxLength = 3
        Me.txtSSF23.Name = "txtSSF23"
        Me.txtSSF23.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF23.TabIndex = 39
        Me.txtSSF23.Tag = SSF23
        Me.lblSSF24.AutoSize = True
        Me.lblSSF24.Location = New System.Drawing.Point(412, 327)
        Me.lblSSF24.Name = "lblSSF24"
        Me.lblSSF24.Text = "SSF24"
        Me.txtSSF24.Location = New System.Drawing.Point(527, 324)
        Me.txtSSF24.MaxLength = 3
        Me.txtSSF24.Name = "txtSSF24"
        Me.txtSSF24.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF24.TabIndex = 40
        Me.txtSSF24.Tag = SSF24
        Me.lblSSF25.AutoSize = True
        Me.lblSSF25.Location = New System.Drawing.Point(412, 353)
        Me.lblSSF25.Name = "lblSSF25"
        Me.lblSSF25.Text = "SSF25"
        Me.txtSSF25.Location = New System.Drawing.Point(527, 350)
        Me.txtSSF25.MaxLength = 3
        Me.txtSSF25.Name = "txtSSF25"
        Me.txtSSF25.Size = New System.Drawing.Size(60, 20)
        Me.txtSSF25.TabIndex = 41
        Me.txtSSF25.Tag = SSF25
        '
        'lblHint
        '
        Me.lblHint.AutoSize = True
        Me.lblHint.Location = New System.Drawing.Point(12, 385)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Text = "Double-click a field from Tumor Size on to look up its codes."
        '
        'lblVersion
        '
        Me.lblVersion.AutoSize = True
        Me.lblVersion.Location = New System.Drawing.Point(12, 410)
        Me.lblVersion.Name = "lblVersion"
        '
        'btnCalculate
        '
        Me.btnCalculate.Location = New System.Drawing.Point(487, 395)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(100, 30)
        Me.btnCalculate.TabIndex = 42
        Me.btnCalculate.Text = "Calculate"
        Me.btnCalculate.UseVisualStyleBackColor = True
        '
        'CSMain
        '
        Me.AcceptButton = Me.btnCalculate
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 440)
        Me.Controls.Add(Me.lblSite)
        Me.Controls.Add(Me.txtSite)
        Me.Controls.Add(Me.lblHistology)
        Me.Controls.Add(Me.txtHistology)
        Me.Controls.Add(Me.lblBehavior)
        Me.Controls.Add(Me.txtBehavior)
        Me.Controls.Add(Me.lblGrade)
        Me.Controls.Add(Me.txtGrade)
        Me.Controls.Add(Me.lblYear)
        Me.Controls.Add(Me.txtYear)
        Me.Controls.Add(Me.lblCSVersion)
        Me.Controls.Add(Me.txtCSVersion)
        Me.Controls.Add(Me.lblAge)
        Me.Controls.Add(Me.txtAge)
        Me.Controls.Add(Me.lblLVI)
        Me.Controls.Add(Me.txtLVI)
        Me.Controls.Add(Me.lblTumorSize)
        Me.Controls.Add(Me.txtTumorSize)
        Me.Controls.Add(Me.lblExtension)
        Me.Controls.Add(Me.txtExtension)
        Me.Controls.Add(Me.lblExtensionEval)
        Me.Controls.Add(Me.txtExtensionEval)
        Me.Controls.Add(Me.lblLymphNodes)
        Me.Controls.Add(Me.txtLymphNodes)
        Me.Controls.Add(Me.lblNodesEval)
        Me.Controls.Add(Me.txtNodesEval)
        Me.Controls.Add(Me.lblNodesPositive)
        Me.Controls.Add(Me.txtNodesPositive)
        Me.Controls.Add(Me.lblNodesExamined)
        Me.Controls.Add(Me.txtNodesExamined)
        Me.Controls.Add(Me.lblMetsAtDX)
        Me.Controls.Add(Me.txtMetsAtDX)
        Me.Controls.Add(Me.lblMetsEval)
        Me.Controls.Add(Me.txtMetsEval)
        Me.Controls.Add(Me.lblSSF1)
        Me.Controls.Add(Me.txtSSF1)
        Me.Controls.Add(Me.lblSSF2)
        Me.Controls.Add(Me.txtSSF2)
        Me.Controls.Add(Me.lblSSF3)
        Me.Controls.Add(Me.txtSSF3)
        Me.Controls.Add(Me.lblSSF4)
        Me.Controls.Add(Me.txtSSF4)
        Me.Controls.Add(Me.lblSSF5)
        Me.Controls.Add(Me.txtSSF5)
        Me.Controls.Add(Me.lblSSF6)
        Me.Controls.Add(Me.txtSSF6)
        Me.Controls.Add(Me.lblSSF7)
        Me.Controls.Add(Me.txtSSF7)
        Me.Controls.Add(Me.lblSSF8)
        Me.Controls.Add(Me.txtSSF8)
        Me.Controls.Add(Me.lblSSF9)
        Me.Controls.Add(Me.txtSSF9)
        Me.Controls.Add(Me.lblSSF10)
        Me.Controls.Add(Me.txtSSF10)
        Me.Controls.Add(Me.lblSSF11)
        Me.Controls.Add(Me.txtSSF11)
        Me.Controls.Add(Me.lblSSF12)
        Me.Controls.Add(Me.txtSSF12)
        Me.Controls.Add(Me.lblSSF13)
        Me.Controls.Add(Me.txtSSF13)
        Me.Controls.Add(Me.lblSSF14)
        Me.Controls.Add(Me.txtSSF14)
        Me.Controls.Add(Me.lblSSF15)
        Me.Controls.Add(Me.txtSSF15)
        Me.Controls.Add(Me.lblSSF16)
        Me.Controls.Add(Me.txtSSF16)
        Me.Controls.Add(Me.lblSSF17)
        Me.Controls.Add(Me.txtSSF17)
        Me.Controls.Add(Me.lblSSF18)
        Me.Controls.Add(Me.txtSSF18)
        Me.Controls.Add(Me.lblSSF19)
        Me.Controls.Add(Me.txtSSF19)
        Me.Controls.Add(Me.lblSSF20)
        Me.Controls.Add(Me.txtSSF20)
        Me.Controls.Add(Me.lblSSF21)
        Me.Controls.Add(Me.txtSSF21)
        Me.Controls.Add(Me.lblSSF22)
        Me.Controls.Add(Me.txtSSF22)
        Me.Controls.Add(Me.lblSSF23)
        Me.Controls.Add(Me.txtSSF23)
        Me.Controls.Add(Me.lblSSF24)
        Me.Controls.Add(Me.txtSSF24)
        Me.Controls.Add(Me.lblSSF25)
        Me.Controls.Add(Me.txtSSF25)
        Me.Controls.Add(Me.lblHint)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.btnCalculate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "CSMain"
        Me.Text = "Collaborative Stage"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSite As System.Windows.Forms.Label
    Friend WithEvents txtSite As System.Windows.Forms.TextBox
    Friend WithEvents lblHistology As System.Windows.Forms.Label
    Friend WithEvents txtHistology As System.Windows.Forms.TextBox
    Friend WithEvents lblBehavior As System.Windows.Forms.Label
    Friend WithEvents txtBehavior As System.Windows.Forms.TextBox
    Friend WithEvents lblGrade As System.Windows.Forms.Label
    Friend WithEvents txtGrade As System.Windows.Forms.TextBox
    Friend WithEvents lblYear As System.Windows.Forms.Label
    Friend WithEvents txtYear As System.Windows.Forms.TextBox
    Friend WithEvents lblCSVersion As System.Windows.Forms.Label
    Friend WithEvents txtCSVersion As System.Windows.Forms.TextBox
    Friend WithEvents lblAge As System.Windows.Forms.Label
    Friend WithEvents txtAge As System.Windows.Forms.TextBox
    Friend WithEvents lblLVI As System.Windows.Forms.Label
    Friend WithEvents txtLVI As System.Windows.Forms.TextBox
    Friend WithEvents lblTumorSize As System.Windows.Forms.Label
    Friend WithEvents txtTumorSize As System.Windows.Forms.TextBox
    Friend WithEvents lblExtension As System.Windows.Forms.Label
    Friend WithEvents txtExtension As System.Windows.Forms.TextBox
    Friend WithEvents lblExtensionEval As System.Windows.Forms.Label
    Friend WithEvents txtExtensionEval As System.Windows.Forms.TextBox
    Friend WithEvents lblLymphNodes As System.Windows.Forms.Label
    Friend WithEvents txtLymphNodes As System.Windows.Forms.TextBox
    Friend WithEvents lblNodesEval As System.Windows.Forms.Label
    Friend WithEvents txtNodesEval As System.Windows.Forms.TextBox
    Friend WithEvents lblNodesPositive As System.Windows.Forms.Label
    Friend WithEvents txtNodesPositive As System.Windows.Forms.TextBox
    Friend WithEvents lblNodesExamined As System.Windows.Forms.Label
    Friend WithEvents txtNodesExamined As System.Windows.Forms.TextBox
    Friend WithEvents lblMetsAtDX As System.Windows.Forms.Label
    Friend WithEvents txtMetsAtDX As System.Windows.Forms.TextBox
    Friend WithEvents lblMetsEval As System.Windows.Forms.Label
    Friend WithEvents txtMetsEval As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF1 As System.Windows.Forms.Label
    Friend WithEvents txtSSF1 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF2 As System.Windows.Forms.Label
    Friend WithEvents txtSSF2 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF3 As System.Windows.Forms.Label
    Friend WithEvents txtSSF3 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF4 As System.Windows.Forms.Label
    Friend WithEvents txtSSF4 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF5 As System.Windows.Forms.Label
    Friend WithEvents txtSSF5 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF6 As System.Windows.Forms.Label
    Friend WithEvents txtSSF6 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF7 As System.Windows.Forms.Label
    Friend WithEvents txtSSF7 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF8 As System.Windows.Forms.Label
    Friend WithEvents txtSSF8 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF9 As System.Windows.Forms.Label
    Friend WithEvents txtSSF9 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF10 As System.Windows.Forms.Label
    Friend WithEvents txtSSF10 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF11 As System.Windows.Forms.Label
    Friend WithEvents txtSSF11 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF12 As System.Windows.Forms.Label
    Friend WithEvents txtSSF12 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF13 As System.Windows.Forms.Label
    Friend WithEvents txtSSF13 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF14 As System.Windows.Forms.Label
    Friend WithEvents txtSSF14 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF15 As System.Windows.Forms.Label
    Friend WithEvents txtSSF15 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF16 As System.Windows.Forms.Label
    Friend WithEvents txtSSF16 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF17 As System.Windows.Forms.Label
    Friend WithEvents txtSSF17 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF18 As System.Windows.Forms.Label
    Friend WithEvents txtSSF18 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF19 As System.Windows.Forms.Label
    Friend WithEvents txtSSF19 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF20 As System.Windows.Forms.Label
    Friend WithEvents txtSSF20 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF21 As System.Windows.Forms.Label
    Friend WithEvents txtSSF21 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF22 As System.Windows.Forms.Label
    Friend WithEvents txtSSF22 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF23 As System.Windows.Forms.Label
    Friend WithEvents txtSSF23 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF24 As System.Windows.Forms.Label
    Friend WithEvents txtSSF24 As System.Windows.Forms.TextBox
    Friend WithEvents lblSSF25 As System.Windows.Forms.Label
    Friend WithEvents txtSSF25 As System.Windows.Forms.TextBox
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
End Class
