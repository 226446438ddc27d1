<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmView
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
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.txtDetail = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.txtNombre = New System.Windows.Forms.TextBox()
        Me.lblName = New System.Windows.Forms.Label()
        Me.chkHide = New System.Windows.Forms.CheckBox()
        Me.cmdCopyName = New System.Windows.Forms.Button()
        Me.cmdCopyDetail = New System.Windows.Forms.Button()
        Me.cmdCopyUser = New System.Windows.Forms.Button()
        Me.cmdCopyPass = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAceptar.Location = New System.Drawing.Point(211, 145)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAceptar.TabIndex = 5
        Me.cmdAceptar.Text = "OK"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'txtUser
        '
        Me.txtUser.Location = New System.Drawing.Point(82, 84)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(146, 20)
        Me.txtUser.TabIndex = 12
        '
        'lblUser
        '
        Me.lblUser.AutoSize = True
        Me.lblUser.Location = New System.Drawing.Point(9, 84)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Size = New System.Drawing.Size(29, 13)
        Me.lblUser.TabIndex = 16
        Me.lblUser.Text = "User"
        '
        'lblDetail
        '
        Me.lblDetail.AutoSize = True
        Me.lblDetail.Location = New System.Drawing.Point(9, 41)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(67, 13)
        Me.lblDetail.TabIndex = 14
        Me.lblDetail.Text = "Detail / URL"
        '
        'txtDetail
        '
        Me.txtDetail.Location = New System.Drawing.Point(82, 38)
        Me.txtDetail.Multiline = True
        Me.txtDetail.Name = "txtDetail"
        Me.txtDetail.ReadOnly = True
        Me.txtDetail.Size = New System.Drawing.Size(146, 40)
        Me.txtDetail.TabIndex = 10
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(82, 110)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.ReadOnly = True
        Me.txtPassword.Size = New System.Drawing.Size(146, 20)
        Me.txtPassword.TabIndex = 13
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(9, 113)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(53, 13)
        Me.lblPassword.TabIndex = 11
        Me.lblPassword.Text = "Password"
        '
        'txtNombre
        '
        Me.txtNombre.Location = New System.Drawing.Point(82, 12)
        Me.txtNombre.Name = "txtNombre"
        Me.txtNombre.ReadOnly = True
        Me.txtNombre.Size = New System.Drawing.Size(146, 20)
        Me.txtNombre.TabIndex = 8
        '
        'lblName
        '
        Me.lblName.AutoSize = True
        Me.lblName.Location = New System.Drawing.Point(9, 15)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(35, 13)
        Me.lblName.TabIndex = 9
        Me.lblName.Text = "Name"
        '
        'chkHide
        '
        Me.chkHide.AutoSize = True
        Me.chkHide.Checked = True
        Me.chkHide.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkHide.Location = New System.Drawing.Point(12, 149)
        Me.chkHide.Name = "chkHide"
        Me.chkHide.Size = New System.Drawing.Size(96, 17)
        Me.chkHide.TabIndex = 17
        Me.chkHide.Text = "Hide password"
        Me.chkHide.UseVisualStyleBackColor = True
        '
        'cmdCopyName
        '
        Me.cmdCopyName.Location = New System.Drawing.Point(234, 9)
        Me.cmdCopyName.Name = "cmdCopyName"
        Me.cmdCopyName.Size = New System.Drawing.Size(52, 23)
        Me.cmdCopyName.TabIndex = 18
        Me.cmdCopyName.Text = "Copy"
        Me.cmdCopyName.UseVisualStyleBackColor = True
        '
        'cmdCopyDetail
        '
        Me.cmdCopyDetail.Location = New System.Drawing.Point(234, 38)
        Me.cmdCopyDetail.Name = "cmdCopyDetail"
        Me.cmdCopyDetail.Size = New System.Drawing.Size(52, 23)
        Me.cmdCopyDetail.TabIndex = 19
        Me.cmdCopyDetail.Text = "Copy"
        Me.cmdCopyDetail.UseVisualStyleBackColor = True
        '
        'cmdCopyUser
        '
        Me.cmdCopyUser.Location = New System.Drawing.Point(234, 79)
        Me.cmdCopyUser.Name = "cmdCopyUser"
        Me.cmdCopyUser.Size = New System.Drawing.Size(52, 23)
        Me.cmdCopyUser.TabIndex = 20
        Me.cmdCopyUser.Text = "Copy"
        Me.cmdCopyUser.UseVisualStyleBackColor = True
        '
        'cmdCopyPass
        '
        Me.cmdCopyPass.Location = New System.Drawing.Point(234, 107)
        Me.cmdCopyPass.Name = "cmdCopyPass"
        Me.cmdCopyPass.Size = New System.Drawing.Size(52, 23)
        Me.cmdCopyPass.TabIndex = 21
        Me.cmdCopyPass.Text = "Copy"
        Me.cmdCopyPass.UseVisualStyleBackColor = True
        '
        'frmView
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAceptar
        Me.ClientSize = New System.Drawing.Size(303, 192)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCopyPass)
        Me.Controls.Add(Me.cmdCopyUser)
        Me.Controls.Add(Me.cmdCopyDetail)
        Me.Controls.Add(Me.cmdCopyName)
        Me.Controls.Add(Me.chkHide)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.lblUser)
        Me.Controls.Add(Me.lblDetail)
        Me.Controls.Add(Me.txtDetail)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.lblPassword)
        Me.Controls.Add(Me.txtNombre)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmView"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "View pass"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents lblUser As System.Windows.Forms.Label
    Friend WithEvents lblDetail As System.Windows.Forms.Label
    Friend WithEvents txtDetail As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents txtNombre As System.Windows.Forms.TextBox
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents chkHide As System.Windows.Forms.CheckBox
    Friend WithEvents cmdCopyName As System.Windows.Forms.Button
    Friend WithEvents cmdCopyDetail As System.Windows.Forms.Button
    Friend WithEvents cmdCopyUser As System.Windows.Forms.Button
    Friend WithEvents cmdCopyPass As System.Windows.Forms.Button

End Class
