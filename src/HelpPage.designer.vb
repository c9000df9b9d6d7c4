<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class HelpPage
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
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(HelpPage))
        TabControl1 = New TabControl()
        EULA = New TabPage()
        RichTextBox1 = New RichTextBox()
        FAQ = New TabPage()
        Label1 = New Label()
        TabControl1.SuspendLayout()
        EULA.SuspendLayout()
        FAQ.SuspendLayout()
        SuspendLayout()
        ' 
        ' TabControl1
        ' 
        TabControl1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        TabControl1.Controls.Add(FAQ)
        TabControl1.Controls.Add(EULA)
        TabControl1.Location = New Point(7, 12)
        TabControl1.Name = "TabControl1"
        TabControl1.SelectedIndex = 0
        TabControl1.Size = New Size(761, 581)
        TabControl1.TabIndex = 1
        ' 
        ' EULA
        ' 
        EULA.Controls.Add(RichTextBox1)
        EULA.Location = New Point(4, 22)
        EULA.Name = "EULA"
        EULA.Padding = New Padding(3)
        EULA.Size = New Size(753, 555)
        EULA.TabIndex = 1
        EULA.Text = "EULA"
        EULA.UseVisualStyleBackColor = True
        ' 
        ' RichTextBox1
        ' 
        RichTextBox1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        RichTextBox1.Location = New Point(6, 6)
        RichTextBox1.Name = "RichTextBox1"
        RichTextBox1.ReadOnly = True
        RichTextBox1.Size = New Size(741, 543)
        RichTextBox1.TabIndex = 1
        RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        ' 
        ' FAQ
        ' 
        FAQ.BackgroundImage = My.Resources.Resources.Man_tearing_his_hair_out
        FAQ.BackgroundImageLayout = ImageLayout.Center
        FAQ.Controls.Add(Label1)
        FAQ.Location = New Point(4, 22)
        FAQ.Name = "FAQ"
        FAQ.Padding = New Padding(3)
        FAQ.Size = New Size(753, 555)
        FAQ.TabIndex = 0
        FAQ.Text = "FAQ"
        FAQ.UseVisualStyleBackColor = True
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New Font("Microsoft Sans Serif", 36F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label1.Location = New Point(212, 57)
        Label1.Name = "Label1"
        Label1.Size = New Size(329, 55)
        Label1.TabIndex = 1
        Label1.Text = "Coming Soon!"
        ' 
        ' HelpPage
        ' 
        AutoScaleDimensions = New SizeF(6F, 13F)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = SystemColors.Control
        BackgroundImageLayout = ImageLayout.Center
        ClientSize = New Size(775, 605)
        Controls.Add(TabControl1)
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Name = "HelpPage"
        Text = "Help"
        TabControl1.ResumeLayout(False)
        EULA.ResumeLayout(False)
        FAQ.ResumeLayout(False)
        FAQ.PerformLayout()
        ResumeLayout(False)
    End Sub

    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents FAQ As TabPage
    Friend WithEvents Label1 As Label
    Friend WithEvents EULA As TabPage
    Friend WithEvents RichTextBox1 As RichTextBox
End Class
