<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FAddIndex
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lbIndex = New System.Windows.Forms.Label()
        Me.lbJahr = New System.Windows.Forms.Label()
        Me.nudJahr = New System.Windows.Forms.NumericUpDown()
        Me.cmdSave = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        CType(Me.nudJahr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbIndex
        '
        Me.lbIndex.AutoSize = True
        Me.lbIndex.Location = New System.Drawing.Point(12, 12)
        Me.lbIndex.Name = "lbIndex"
        Me.lbIndex.TabIndex = 0
        '
        'lbJahr
        '
        Me.lbJahr.AutoSize = True
        Me.lbJahr.Location = New System.Drawing.Point(12, 42)
        Me.lbJahr.Name = "lbJahr"
        Me.lbJahr.TabIndex = 1
        '
        'nudJahr
        '
        Me.nudJahr.Location = New System.Drawing.Point(90, 40)
        Me.nudJahr.Maximum = New Decimal(New Integer() {2999, 0, 0, 0})
        Me.nudJahr.Minimum = New Decimal(New Integer() {1900, 0, 0, 0})
        Me.nudJahr.Name = "nudJahr"
        Me.nudJahr.Size = New System.Drawing.Size(80, 20)
        Me.nudJahr.TabIndex = 2
        Me.nudJahr.Value = New Decimal(New Integer() {1900, 0, 0, 0})
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(90, 76)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(80, 23)
        Me.cmdSave.TabIndex = 3
        Me.cmdSave.Text = "Speichern"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(176, 76)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(80, 23)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Abbrechen"
        '
        'FAddIndex
        '
        Me.AcceptButton = Me.cmdSave
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(268, 111)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.nudJahr)
        Me.Controls.Add(Me.lbJahr)
        Me.Controls.Add(Me.lbIndex)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FAddIndex"
        Me.ShowInTaskbar = False
        Me.Text = "Index hinzufügen"
        CType(Me.nudJahr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbIndex As System.Windows.Forms.Label
    Friend WithEvents lbJahr As System.Windows.Forms.Label
    Friend WithEvents nudJahr As System.Windows.Forms.NumericUpDown
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button

End Class
