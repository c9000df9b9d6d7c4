<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class exists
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(exists))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Append = New System.Windows.Forms.Button()
        Me.Delete = New System.Windows.Forms.Button()
        Me.CreateNew = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(460, 73)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Data File Exists"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Append
        '
        Me.Append.Location = New System.Drawing.Point(72, 85)
        Me.Append.Name = "Append"
        Me.Append.Size = New System.Drawing.Size(75, 50)
        Me.Append.TabIndex = 1
        Me.Append.Text = "Append File"
        Me.Append.UseVisualStyleBackColor = True
        '
        'Delete
        '
        Me.Delete.Location = New System.Drawing.Point(205, 85)
        Me.Delete.Name = "Delete"
        Me.Delete.Size = New System.Drawing.Size(75, 50)
        Me.Delete.TabIndex = 2
        Me.Delete.Text = "Delete Existing File"
        Me.Delete.UseVisualStyleBackColor = True
        '
        'CreateNew
        '
        Me.CreateNew.Location = New System.Drawing.Point(338, 85)
        Me.CreateNew.Name = "CreateNew"
        Me.CreateNew.Size = New System.Drawing.Size(75, 50)
        Me.CreateNew.TabIndex = 3
        Me.CreateNew.Text = "Create New File"
        Me.CreateNew.UseVisualStyleBackColor = True
        '
        'exists
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(484, 162)
        Me.Controls.Add(Me.CreateNew)
        Me.Controls.Add(Me.Delete)
        Me.Controls.Add(Me.Append)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(500, 250)
        Me.MinimumSize = New System.Drawing.Size(500, 200)
        Me.Name = "exists"
        Me.Text = "File Exists"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Append As System.Windows.Forms.Button
    Friend WithEvents Delete As System.Windows.Forms.Button
    Friend WithEvents CreateNew As System.Windows.Forms.Button
End Class
