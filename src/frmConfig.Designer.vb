<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfig
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmdCancelar = New System.Windows.Forms.Button()
        Me.cmdAceptar = New System.Windows.Forms.Button()
        Me.chkClean = New System.Windows.Forms.CheckBox()
        Me.chkClose = New System.Windows.Forms.CheckBox()
        Me.lnkSourceforge = New System.Windows.Forms.LinkLabel()
        Me.cmdChgPass = New System.Windows.Forms.Button()
        Me.lblDoubleClickOnItemLabel = New System.Windows.Forms.Label()
        Me.radPass = New System.Windows.Forms.RadioButton()
        Me.radViewDetails = New System.Windows.Forms.RadioButton()
        Me.cmdChangeLanguage = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(267, 151)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 7
        Me.cmdCancelar.Text = "Cancel"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(186, 151)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAceptar.TabIndex = 6
        Me.cmdAceptar.Text = "OK"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'chkClean
        '
        Me.chkClean.AutoSize = True
        Me.chkClean.Checked = True
        Me.chkClean.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClean.Location = New System.Drawing.Point(12, 82)
        Me.chkClean.Name = "chkClean"
        Me.chkClean.Size = New System.Drawing.Size(261, 17)
        Me.chkClean.TabIndex = 3
        Me.chkClean.Text = "Clean clipboard after 5 secs of grabbing password"
        Me.chkClean.UseVisualStyleBackColor = True
        '
        'chkClose
        '
        Me.chkClose.AutoSize = True
        Me.chkClose.Checked = True
        Me.chkClose.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkClose.Location = New System.Drawing.Point(12, 59)
        Me.chkClose.Name = "chkClose"
        Me.chkClose.Size = New System.Drawing.Size(209, 17)
        Me.chkClose.TabIndex = 2
        Me.chkClose.Text = "Close program after grabbing password"
        Me.chkClose.UseVisualStyleBackColor = True
        '
        'lnkSourceforge
        '
        Me.lnkSourceforge.AutoSize = True
        Me.lnkSourceforge.Location = New System.Drawing.Point(12, 156)
        Me.lnkSourceforge.Name = "lnkSourceforge"
        Me.lnkSourceforge.Size = New System.Drawing.Size(159, 13)
        Me.lnkSourceforge.TabIndex = 8
        Me.lnkSourceforge.TabStop = True
        Me.lnkSourceforge.Text = "Go to SourceForge project page"
        '
        'cmdChgPass
        '
        Me.cmdChgPass.Location = New System.Drawing.Point(144, 111)
        Me.cmdChgPass.Name = "cmdChgPass"
        Me.cmdChgPass.Size = New System.Drawing.Size(117, 23)
        Me.cmdChgPass.TabIndex = 5
        Me.cmdChgPass.Text = "Change password"
        Me.cmdChgPass.UseVisualStyleBackColor = True
        '
        'lblDoubleClickOnItemLabel
        '
        Me.lblDoubleClickOnItemLabel.AutoSize = True
        Me.lblDoubleClickOnItemLabel.Location = New System.Drawing.Point(9, 9)
        Me.lblDoubleClickOnItemLabel.Name = "lblDoubleClickOnItemLabel"
        Me.lblDoubleClickOnItemLabel.Size = New System.Drawing.Size(150, 13)
        Me.lblDoubleClickOnItemLabel.TabIndex = 9
        Me.lblDoubleClickOnItemLabel.Text = "Double-click on item behavior:"
        '
        'radPass
        '
        Me.radPass.AutoSize = True
        Me.radPass.Checked = True
        Me.radPass.Location = New System.Drawing.Point(12, 26)
        Me.radPass.Name = "radPass"
        Me.radPass.Size = New System.Drawing.Size(155, 17)
        Me.radPass.TabIndex = 0
        Me.radPass.TabStop = True
        Me.radPass.Text = "Copy password to clipboard"
        Me.radPass.UseVisualStyleBackColor = True
        '
        'radViewDetails
        '
        Me.radViewDetails.AutoSize = True
        Me.radViewDetails.Location = New System.Drawing.Point(201, 26)
        Me.radViewDetails.Name = "radViewDetails"
        Me.radViewDetails.Size = New System.Drawing.Size(103, 17)
        Me.radViewDetails.TabIndex = 1
        Me.radViewDetails.Text = "View item details"
        Me.radViewDetails.UseVisualStyleBackColor = True
        '
        'cmdChangeLanguage
        '
        Me.cmdChangeLanguage.Location = New System.Drawing.Point(12, 111)
        Me.cmdChangeLanguage.Name = "cmdChangeLanguage"
        Me.cmdChangeLanguage.Size = New System.Drawing.Size(117, 23)
        Me.cmdChangeLanguage.TabIndex = 4
        Me.cmdChangeLanguage.Text = "Change language"
        Me.cmdChangeLanguage.UseVisualStyleBackColor = True
        '
        'frmConfig
        '
        Me.AcceptButton = Me.cmdAceptar
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancelar
        Me.ClientSize = New System.Drawing.Size(357, 194)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdChangeLanguage)
        Me.Controls.Add(Me.radViewDetails)
        Me.Controls.Add(Me.radPass)
        Me.Controls.Add(Me.lblDoubleClickOnItemLabel)
        Me.Controls.Add(Me.cmdChgPass)
        Me.Controls.Add(Me.chkClose)
        Me.Controls.Add(Me.lnkSourceforge)
        Me.Controls.Add(Me.chkClean)
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmConfig"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents chkClean As System.Windows.Forms.CheckBox
    Friend WithEvents lnkSourceforge As System.Windows.Forms.LinkLabel
    Friend WithEvents chkClose As CheckBox
    Friend WithEvents cmdChgPass As Button
    Friend WithEvents lblDoubleClickOnItemLabel As Label
    Friend WithEvents radPass As RadioButton
    Friend WithEvents radViewDetails As RadioButton
    Friend WithEvents cmdChangeLanguage As Button
End Class
