<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Me.btnCreateCht = New System.Windows.Forms.Button
        Me.btnAddGame = New System.Windows.Forms.Button
        Me.btnAddCode = New System.Windows.Forms.Button
        Me.button1 = New System.Windows.Forms.Button
        Me.btnEdit = New System.Windows.Forms.Button
        Me.lbGames = New System.Windows.Forms.ListBox
        Me.lbCheats = New System.Windows.Forms.ListBox
        Me.Button2 = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.Button4 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        Me.pictureBox1 = New System.Windows.Forms.PictureBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Button6 = New System.Windows.Forms.Button
        Me.Button7 = New System.Windows.Forms.Button
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btnCreateCht
        '
        Me.btnCreateCht.Location = New System.Drawing.Point(408, 30)
        Me.btnCreateCht.Name = "btnCreateCht"
        Me.btnCreateCht.Size = New System.Drawing.Size(118, 23)
        Me.btnCreateCht.TabIndex = 17
        Me.btnCreateCht.Text = "Make CHT file"
        Me.btnCreateCht.UseVisualStyleBackColor = True
        '
        'btnAddGame
        '
        Me.btnAddGame.Location = New System.Drawing.Point(8, 271)
        Me.btnAddGame.Name = "btnAddGame"
        Me.btnAddGame.Size = New System.Drawing.Size(178, 23)
        Me.btnAddGame.TabIndex = 15
        Me.btnAddGame.Text = "Add game..."
        Me.btnAddGame.UseVisualStyleBackColor = True
        '
        'btnAddCode
        '
        Me.btnAddCode.Location = New System.Drawing.Point(210, 271)
        Me.btnAddCode.Name = "btnAddCode"
        Me.btnAddCode.Size = New System.Drawing.Size(178, 23)
        Me.btnAddCode.TabIndex = 14
        Me.btnAddCode.Text = "Add new code"
        Me.btnAddCode.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(394, 59)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(132, 23)
        Me.button1.TabIndex = 13
        Me.button1.Text = "Delete selected cheat..."
        Me.button1.UseVisualStyleBackColor = True
        '
        'btnEdit
        '
        Me.btnEdit.Location = New System.Drawing.Point(408, 1)
        Me.btnEdit.Name = "btnEdit"
        Me.btnEdit.Size = New System.Drawing.Size(118, 23)
        Me.btnEdit.TabIndex = 12
        Me.btnEdit.Text = "Edit selected..."
        Me.btnEdit.UseVisualStyleBackColor = True
        '
        'lbGames
        '
        Me.lbGames.FormattingEnabled = True
        Me.lbGames.Location = New System.Drawing.Point(8, 1)
        Me.lbGames.Name = "lbGames"
        Me.lbGames.Size = New System.Drawing.Size(178, 264)
        Me.lbGames.TabIndex = 18
        '
        'lbCheats
        '
        Me.lbCheats.FormattingEnabled = True
        Me.lbCheats.Location = New System.Drawing.Point(210, 1)
        Me.lbCheats.Name = "lbCheats"
        Me.lbCheats.Size = New System.Drawing.Size(178, 264)
        Me.lbCheats.TabIndex = 19
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(394, 88)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(132, 23)
        Me.Button2.TabIndex = 20
        Me.Button2.Text = "Delete selected game..."
        Me.Button2.UseVisualStyleBackColor = True
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.Filter = "NDSGBA/gpSP Cheat Files (*.cht)|*.cht"
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.ArrowDown
        Me.Button4.Location = New System.Drawing.Point(186, 30)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(18, 22)
        Me.Button4.TabIndex = 22
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.ArrowUp
        Me.Button3.Location = New System.Drawing.Point(186, 1)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(18, 23)
        Me.Button3.TabIndex = 21
        Me.Button3.Text = "^"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'pictureBox1
        '
        Me.pictureBox1.Image = My.Resources.Resources.Arrow
        Me.pictureBox1.InitialImage = Nothing
        Me.pictureBox1.Location = New System.Drawing.Point(186, 127)
        Me.pictureBox1.Name = "pictureBox1"
        Me.pictureBox1.Size = New System.Drawing.Size(27, 44)
        Me.pictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pictureBox1.TabIndex = 11
        Me.pictureBox1.TabStop = False
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.ArrowUp
        Me.Button5.Location = New System.Drawing.Point(388, 1)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(18, 23)
        Me.Button5.TabIndex = 23
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.ArrowDown
        Me.Button6.Location = New System.Drawing.Point(388, 30)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(18, 23)
        Me.Button6.TabIndex = 24
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.Location = New System.Drawing.Point(394, 271)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(132, 23)
        Me.Button7.TabIndex = 25
        Me.Button7.Text = "About"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(535, 302)
        Me.Controls.Add(Me.Button7)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.lbCheats)
        Me.Controls.Add(Me.lbGames)
        Me.Controls.Add(Me.btnCreateCht)
        Me.Controls.Add(Me.btnAddGame)
        Me.Controls.Add(Me.btnAddCode)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.btnEdit)
        Me.Controls.Add(Me.pictureBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "Form1"
        Me.ShowIcon = False
        Me.Text = "NDSGBA (iPlayer & DSTWO) Cheat Maker"
        CType(Me.pictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents btnCreateCht As System.Windows.Forms.Button
    Private WithEvents btnAddGame As System.Windows.Forms.Button
    Private WithEvents btnAddCode As System.Windows.Forms.Button
    Private WithEvents button1 As System.Windows.Forms.Button
    Private WithEvents btnEdit As System.Windows.Forms.Button
    Private WithEvents pictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lbGames As System.Windows.Forms.ListBox
    Friend WithEvents lbCheats As System.Windows.Forms.ListBox
    Private WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button

End Class
