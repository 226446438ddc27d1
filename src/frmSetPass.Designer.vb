<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSetPass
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
        Me.cmdCancelar = New System.Windows.Forms.Button
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.txtNew2 = New System.Windows.Forms.TextBox
        Me.txtNew1 = New System.Windows.Forms.TextBox
        Me.lblRetype = New System.Windows.Forms.Label
        Me.txtOld = New System.Windows.Forms.TextBox
        Me.lblNew = New System.Windows.Forms.Label
        Me.lblOld = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmdCancelar
        '
        Me.cmdCancelar.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancelar.Location = New System.Drawing.Point(141, 98)
        Me.cmdCancelar.Name = "cmdCancelar"
        Me.cmdCancelar.Size = New System.Drawing.Size(75, 23)
        Me.cmdCancelar.TabIndex = 13
        Me.cmdCancelar.Text = "Cancel"
        Me.cmdCancelar.UseVisualStyleBackColor = True
        '
        'cmdAceptar
        '
        Me.cmdAceptar.Location = New System.Drawing.Point(60, 98)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.Size = New System.Drawing.Size(75, 23)
        Me.cmdAceptar.TabIndex = 12
        Me.cmdAceptar.Text = "OK"
        Me.cmdAceptar.UseVisualStyleBackColor = True
        '
        'txtNew2
        '
        Me.txtNew2.Location = New System.Drawing.Point(116, 58)
        Me.txtNew2.Name = "txtNew2"
        Me.txtNew2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNew2.Size = New System.Drawing.Size(100, 20)
        Me.txtNew2.TabIndex = 10
        '
        'txtNew1
        '
        Me.txtNew1.Location = New System.Drawing.Point(116, 32)
        Me.txtNew1.Name = "txtNew1"
        Me.txtNew1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtNew1.Size = New System.Drawing.Size(100, 20)
        Me.txtNew1.TabIndex = 8
        '
        'lblRetype
        '
        Me.lblRetype.AutoSize = True
        Me.lblRetype.Location = New System.Drawing.Point(12, 61)
        Me.lblRetype.Name = "lblRetype"
        Me.lblRetype.Size = New System.Drawing.Size(44, 13)
        Me.lblRetype.TabIndex = 11
        Me.lblRetype.Text = "Retype:"
        '
        'txtOld
        '
        Me.txtOld.Location = New System.Drawing.Point(116, 6)
        Me.txtOld.Name = "txtOld"
        Me.txtOld.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtOld.Size = New System.Drawing.Size(100, 20)
        Me.txtOld.TabIndex = 6
        '
        'lblNew
        '
        Me.lblNew.AutoSize = True
        Me.lblNew.Location = New System.Drawing.Point(12, 35)
        Me.lblNew.Name = "lblNew"
        Me.lblNew.Size = New System.Drawing.Size(80, 13)
        Me.lblNew.TabIndex = 9
        Me.lblNew.Text = "New password:"
        '
        'lblOld
        '
        Me.lblOld.AutoSize = True
        Me.lblOld.Location = New System.Drawing.Point(12, 9)
        Me.lblOld.Name = "lblOld"
        Me.lblOld.Size = New System.Drawing.Size(74, 13)
        Me.lblOld.TabIndex = 7
        Me.lblOld.Text = "Old password:"
        '
        'frmSetPass
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(229, 146)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmdCancelar)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.txtNew2)
        Me.Controls.Add(Me.txtNew1)
        Me.Controls.Add(Me.lblRetype)
        Me.Controls.Add(Me.txtOld)
        Me.Controls.Add(Me.lblNew)
        Me.Controls.Add(Me.lblOld)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSetPass"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.Text = "Set password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdCancelar As System.Windows.Forms.Button
    Friend WithEvents cmdAceptar As System.Windows.Forms.Button
    Friend WithEvents txtNew2 As System.Windows.Forms.TextBox
    Friend WithEvents txtNew1 As System.Windows.Forms.TextBox
    Friend WithEvents lblRetype As System.Windows.Forms.Label
    Friend WithEvents txtOld As System.Windows.Forms.TextBox
    Friend WithEvents lblNew As System.Windows.Forms.Label
    Friend WithEvents lblOld As System.Windows.Forms.Label
End Class
