Namespace spinlink
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.txtNumero = New System.Windows.Forms.TextBox()
        Me.BtnValider = New System.Windows.Forms.Button()
        Me.lblTableau = New System.Windows.Forms.Label()
        Me.lblMise = New System.Windows.Forms.Label()
        Me.lblnotification = New System.Windows.Forms.Label()
        Me.lblMiseCumulée = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'txtNumero
        '
        Me.txtNumero.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumero.Location = New System.Drawing.Point(55, 19)
        Me.txtNumero.Name = "txtNumero"
        Me.txtNumero.Size = New System.Drawing.Size(159, 22)
        Me.txtNumero.TabIndex = 0
        '
        'BtnValider
        '
        Me.BtnValider.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.BtnValider.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BtnValider.Location = New System.Drawing.Point(55, 55)
        Me.BtnValider.Name = "BtnValider"
        Me.BtnValider.Size = New System.Drawing.Size(159, 55)
        Me.BtnValider.TabIndex = 1
        Me.BtnValider.Text = "Valider"
        Me.BtnValider.UseVisualStyleBackColor = False
        '
        'lblTableau
        '
        Me.lblTableau.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableau.Location = New System.Drawing.Point(12, 125)
        Me.lblTableau.Name = "lblTableau"
        Me.lblTableau.Size = New System.Drawing.Size(244, 40)
        Me.lblTableau.TabIndex = 2
        '
        'lblMise
        '
        Me.lblMise.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMise.ForeColor = System.Drawing.Color.Red
        Me.lblMise.Location = New System.Drawing.Point(12, 175)
        Me.lblMise.Name = "lblMise"
        Me.lblMise.Size = New System.Drawing.Size(244, 20)
        Me.lblMise.TabIndex = 3
        '
        'lblnotification
        '
        Me.lblnotification.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblnotification.Location = New System.Drawing.Point(12, 205)
        Me.lblnotification.Name = "lblnotification"
        Me.lblnotification.Size = New System.Drawing.Size(244, 20)
        Me.lblnotification.TabIndex = 4
        '
        'lblMiseCumulée
        '
        Me.lblMiseCumulée.Font = New System.Drawing.Font("Segoe UI", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMiseCumulée.Location = New System.Drawing.Point(12, 235)
        Me.lblMiseCumulée.Name = "lblMiseCumulée"
        Me.lblMiseCumulée.Size = New System.Drawing.Size(244, 20)
        Me.lblMiseCumulée.TabIndex = 5
        Me.lblMiseCumulée.Text = "0"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(268, 270)
        Me.Controls.Add(Me.lblMiseCumulée)
        Me.Controls.Add(Me.lblnotification)
        Me.Controls.Add(Me.lblMise)
        Me.Controls.Add(Me.lblTableau)
        Me.Controls.Add(Me.BtnValider)
        Me.Controls.Add(Me.txtNumero)
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "spinlink"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtNumero As TextBox
    Friend WithEvents BtnValider As Button
    Friend WithEvents lblTableau As Label
    Friend WithEvents lblMise As Label
    Friend WithEvents lblnotification As Label
    Friend WithEvents lblMiseCumulée As Label
End Class
End Namespace
