<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SmsZalrarexS2Form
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SmsZalrarexS2Form))
        Me.AxObdaNex1 = New AxObdaNex.AxObdaNex()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.AxObdaNex1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'AxObdaNex1
        '
        Me.AxObdaNex1.Location = New System.Drawing.Point(12, 6)
        Me.AxObdaNex1.Name = "AxObdaNex1"
        Me.AxObdaNex1.OcxState = CType(resources.GetObject("AxObdaNex1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.AxObdaNex1.Size = New System.Drawing.Size(91, 10)
        Me.AxObdaNex1.TabIndex = 0
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'SmsZalrarexS2Form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(115, 26)
        Me.ControlBox = False
        Me.Controls.Add(Me.AxObdaNex1)
        Me.Name = "SmsZalrarexS2Form"
        Me.ShowInTaskbar = False
        Me.Text = "SmsZalrarexS2"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        CType(Me.AxObdaNex1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AxObdaNex1 As AxObdaNex.AxObdaNex
    Friend WithEvents Timer1 As System.Windows.Forms.Timer

End Class
