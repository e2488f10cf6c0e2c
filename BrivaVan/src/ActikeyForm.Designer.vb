<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActikeyForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActikeyForm))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.QuitterButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(516, 45)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Insérez votre clé de protection Actikey dans un port USB (de préférence au dos de " & _
            "l'unité centrale)."
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(12, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(516, 45)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "La clé est reconnu par le système d'exploitation et un assistant s'ouvre ."
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(12, 99)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(516, 45)
        Me.Label3.TabIndex = 11
        Me.Label3.Text = "Suivez les instructions de l'asssitant jusqu'à ce que la clé soit correctement ins" & _
            "tallé sur votre système."
        '
        'QuitterButton
        '
        Me.QuitterButton.Cursor = System.Windows.Forms.Cursors.Hand
        Me.QuitterButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.QuitterButton.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.QuitterButton.Image = CType(resources.GetObject("QuitterButton.Image"), System.Drawing.Image)
        Me.QuitterButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.QuitterButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.QuitterButton.Location = New System.Drawing.Point(224, 166)
        Me.QuitterButton.Name = "QuitterButton"
        Me.QuitterButton.Size = New System.Drawing.Size(94, 38)
        Me.QuitterButton.TabIndex = 12
        Me.QuitterButton.Text = "Quitter"
        Me.QuitterButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ActikeyForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(540, 217)
        Me.ControlBox = False
        Me.Controls.Add(Me.QuitterButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "ActikeyForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Instructions pour l'installation des pilotes de périphérique de la clé Actikey"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents QuitterButton As System.Windows.Forms.Button

End Class
