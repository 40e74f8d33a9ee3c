<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AboutBox2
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label_Product = New System.Windows.Forms.Label()
        Me.Label_Version = New System.Windows.Forms.Label()
        Me.Label_Author = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Product
        '
        Me.Label_Product.AutoSize = True
        Me.Label_Product.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Product.Location = New System.Drawing.Point(12, 15)
        Me.Label_Product.Name = "Label_Product"
        Me.Label_Product.Text = "Adware Removal Tool by DORMEVAN"
        '
        'Label_Version
        '
        Me.Label_Version.AutoSize = True
        Me.Label_Version.Location = New System.Drawing.Point(12, 45)
        Me.Label_Version.Name = "Label_Version"
        Me.Label_Version.Text = "Version"
        '
        'Label_Author
        '
        Me.Label_Author.AutoSize = True
        Me.Label_Author.Location = New System.Drawing.Point(12, 70)
        Me.Label_Author.Name = "Label_Author"
        Me.Label_Author.Text = "Author: DORMEVAN" & vbNewLine & vbNewLine & "Finds adware in shortcuts, files, folders and the registry" & vbNewLine & "and removes what you choose."
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(262, 140)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(90, 30)
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'AboutBox2
        '
        Me.AcceptButton = Me.Button_OK
        Me.ClientSize = New System.Drawing.Size(364, 182)
        Me.Controls.Add(Me.Label_Product)
        Me.Controls.Add(Me.Label_Version)
        Me.Controls.Add(Me.Label_Author)
        Me.Controls.Add(Me.Button_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AboutBox2"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About Author"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Product As System.Windows.Forms.Label
    Friend WithEvents Label_Version As System.Windows.Forms.Label
    Friend WithEvents Label_Author As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
End Class
