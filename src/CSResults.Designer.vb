<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CSResults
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CSResults))
        Me.lblSEER1997 = New System.Windows.Forms.Label
        Me.lblSEER2000 = New System.Windows.Forms.Label
        Me.lblAJCC = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.txtSEER1997 = New System.Windows.Forms.TextBox
        Me.txtSEER2000 = New System.Windows.Forms.TextBox
        Me.txtAJCC = New System.Windows.Forms.TextBox
        Me.txtMessage = New System.Windows.Forms.TextBox
        Me.btnClose = New System.Windows.Forms.Button
        Me.txtAJCC7 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblSEER1997
        '
        resources.ApplyResources(Me.lblSEER1997, "lblSEER1997")
        Me.lblSEER1997.Name = "lblSEER1997"
        '
        'lblSEER2000
        '
        resources.ApplyResources(Me.lblSEER2000, "lblSEER2000")
        Me.lblSEER2000.Name = "lblSEER2000"
        '
        'lblAJCC
        '
        resources.ApplyResources(Me.lblAJCC, "lblAJCC")
        Me.lblAJCC.Name = "lblAJCC"
        '
        'lblMessage
        '
        resources.ApplyResources(Me.lblMessage, "lblMessage")
        Me.lblMessage.Name = "lblMessage"
        '
        'txtSEER1997
        '
        resources.ApplyResources(Me.txtSEER1997, "txtSEER1997")
        Me.txtSEER1997.Name = "txtSEER1997"
        Me.txtSEER1997.ReadOnly = True
        '
        'txtSEER2000
        '
        resources.ApplyResources(Me.txtSEER2000, "txtSEER2000")
        Me.txtSEER2000.Name = "txtSEER2000"
        Me.txtSEER2000.ReadOnly = True
        '
        'txtAJCC
        '
        resources.ApplyResources(Me.txtAJCC, "txtAJCC")
        Me.txtAJCC.Name = "txtAJCC"
        Me.txtAJCC.ReadOnly = True
        '
        'txtMessage
        '
        resources.ApplyResources(Me.txtMessage, "txtMessage")
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        '
        'btnClose
        '
        resources.ApplyResources(Me.btnClose, "btnClose")
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Image = My.Resources.Resources.door
        Me.btnClose.Name = "btnClose"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'txtAJCC7
        '
        resources.ApplyResources(Me.txtAJCC7, "txtAJCC7")
        Me.txtAJCC7.Name = "txtAJCC7"
        Me.txtAJCC7.ReadOnly = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'CSResults
        '
        Me.AcceptButton = Me.btnClose
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnClose
        Me.Controls.Add(Me.txtAJCC7)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.txtAJCC)
        Me.Controls.Add(Me.txtSEER2000)
        Me.Controls.Add(Me.txtSEER1997)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.lblAJCC)
        Me.Controls.Add(Me.lblSEER2000)
        Me.Controls.Add(Me.lblSEER1997)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "CSResults"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSEER1997 As System.Windows.Forms.Label
    Friend WithEvents lblSEER2000 As System.Windows.Forms.Label
    Friend WithEvents lblAJCC As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents txtSEER1997 As System.Windows.Forms.TextBox
    Friend WithEvents txtSEER2000 As System.Windows.Forms.TextBox
    Friend WithEvents txtAJCC As System.Windows.Forms.TextBox
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents txtAJCC7 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
