<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucPreishistorie
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.tbAktWert = New System.Windows.Forms.TextBox()
        Me.btnPreishistorie = New System.Windows.Forms.Button()
        Me.lbaktDatum = New System.Windows.Forms.Label()
        Me.tbAnmerkung = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'tbAktWert
        '
        Me.tbAktWert.Location = New System.Drawing.Point(0, 1)
        Me.tbAktWert.Margin = New System.Windows.Forms.Padding(0)
        Me.tbAktWert.Name = "tbAktWert"
        Me.tbAktWert.ReadOnly = True
        Me.tbAktWert.Size = New System.Drawing.Size(70, 20)
        Me.tbAktWert.TabIndex = 0
        '
        'btnPreishistorie
        '
        Me.btnPreishistorie.AutoSize = True
        Me.btnPreishistorie.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.btnPreishistorie.Location = New System.Drawing.Point(137, 0)
        Me.btnPreishistorie.Name = "btnPreishistorie"
        Me.btnPreishistorie.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.btnPreishistorie.Size = New System.Drawing.Size(76, 23)
        Me.btnPreishistorie.TabIndex = 1
        Me.btnPreishistorie.Text = "Preishistorie"
        Me.btnPreishistorie.UseVisualStyleBackColor = True
        '
        'lbaktDatum
        '
        Me.lbaktDatum.AutoSize = True
        Me.lbaktDatum.Location = New System.Drawing.Point(72, 5)
        Me.lbaktDatum.Name = "lbaktDatum"
        Me.lbaktDatum.Size = New System.Drawing.Size(39, 13)
        Me.lbaktDatum.TabIndex = 2
        Me.lbaktDatum.Text = "Label1"
        '
        'tbAnmerkung
        '
        Me.tbAnmerkung.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.tbAnmerkung.Location = New System.Drawing.Point(263, 2)
        Me.tbAnmerkung.Name = "tbAnmerkung"
        Me.tbAnmerkung.ReadOnly = True
        Me.tbAnmerkung.Size = New System.Drawing.Size(256, 20)
        Me.tbAnmerkung.TabIndex = 3
        '
        'ucPreishistorie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Controls.Add(Me.tbAnmerkung)
        Me.Controls.Add(Me.lbaktDatum)
        Me.Controls.Add(Me.btnPreishistorie)
        Me.Controls.Add(Me.tbAktWert)
        Me.Name = "ucPreishistorie"
        Me.Size = New System.Drawing.Size(525, 26)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents tbAktWert As System.Windows.Forms.TextBox
    Friend WithEvents btnPreishistorie As System.Windows.Forms.Button
    Friend WithEvents lbaktDatum As System.Windows.Forms.Label
    Friend WithEvents tbAnmerkung As System.Windows.Forms.TextBox

End Class
