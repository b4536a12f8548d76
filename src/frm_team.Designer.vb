Partial Class frm_team
    Inherits System.Windows.Forms.Form

    'Form remplace la méthode Dispose pour nettoyer la liste des composants.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requise par le Concepteur Windows Form
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lst_murasama As System.Windows.Forms.ListBox
    Friend WithEvents lst_lotus As System.Windows.Forms.ListBox
    Friend WithEvents lst_ferrari As System.Windows.Forms.ListBox
    Friend WithEvents lst_eagle As System.Windows.Forms.ListBox
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lst_coventry As System.Windows.Forms.ListBox
    Friend WithEvents lst_brm As System.Windows.Forms.ListBox
    Friend WithEvents pct_ecurie As System.Windows.Forms.PictureBox
    Friend WithEvents lst_brabham As System.Windows.Forms.ListBox
    Friend WithEvents PictureBox6 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox5 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox4 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox

    'REMARQUE : la procédure suivante est requise par le Concepteur Windows Form
    'Elle peut être modifiée à l'aide du Concepteur Windows Form.
    'Ne la modifiez pas à l'aide de l'éditeur de code.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.pct_ecurie = New System.Windows.Forms.PictureBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.lst_brabham = New System.Windows.Forms.ListBox
        Me.lst_brm = New System.Windows.Forms.ListBox
        Me.lst_coventry = New System.Windows.Forms.ListBox
        Me.lst_eagle = New System.Windows.Forms.ListBox
        Me.lst_ferrari = New System.Windows.Forms.ListBox
        Me.lst_lotus = New System.Windows.Forms.ListBox
        Me.lst_murasama = New System.Windows.Forms.ListBox
        Me.Button1 = New System.Windows.Forms.Button
        Me.Button2 = New System.Windows.Forms.Button
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.pct_ecurie)
        Me.GroupBox1.Controls.Add(Me.lst_brabham)
        Me.GroupBox1.Controls.Add(Me.PictureBox1)
        Me.GroupBox1.Controls.Add(Me.lst_brm)
        Me.GroupBox1.Controls.Add(Me.PictureBox2)
        Me.GroupBox1.Controls.Add(Me.lst_coventry)
        Me.GroupBox1.Controls.Add(Me.PictureBox3)
        Me.GroupBox1.Controls.Add(Me.lst_eagle)
        Me.GroupBox1.Controls.Add(Me.PictureBox4)
        Me.GroupBox1.Controls.Add(Me.lst_ferrari)
        Me.GroupBox1.Controls.Add(Me.PictureBox5)
        Me.GroupBox1.Controls.Add(Me.lst_lotus)
        Me.GroupBox1.Controls.Add(Me.PictureBox6)
        Me.GroupBox1.Controls.Add(Me.lst_murasama)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(792, 264)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Écuries"
        '
        'pct_ecurie
        '
        Me.pct_ecurie.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pct_ecurie.Location = New System.Drawing.Point(8, 20)
        Me.pct_ecurie.Name = "pct_ecurie"
        Me.pct_ecurie.Size = New System.Drawing.Size(104, 64)
        Me.pct_ecurie.TabIndex = 0
        Me.pct_ecurie.TabStop = False
        '
        'lst_brabham
        '
        Me.lst_brabham.Location = New System.Drawing.Point(8, 92)
        Me.lst_brabham.Name = "lst_brabham"
        Me.lst_brabham.Size = New System.Drawing.Size(104, 160)
        Me.lst_brabham.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(120, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(104, 64)
        Me.PictureBox1.TabIndex = 2
        Me.PictureBox1.TabStop = False
        '
        'lst_brm
        '
        Me.lst_brm.Location = New System.Drawing.Point(120, 92)
        Me.lst_brm.Name = "lst_brm"
        Me.lst_brm.Size = New System.Drawing.Size(104, 160)
        Me.lst_brm.TabIndex = 3
        '
        'PictureBox2
        '
        Me.PictureBox2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox2.Location = New System.Drawing.Point(232, 20)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(104, 64)
        Me.PictureBox2.TabIndex = 4
        Me.PictureBox2.TabStop = False
        '
        'lst_coventry
        '
        Me.lst_coventry.Location = New System.Drawing.Point(232, 92)
        Me.lst_coventry.Name = "lst_coventry"
        Me.lst_coventry.Size = New System.Drawing.Size(104, 160)
        Me.lst_coventry.TabIndex = 5
        '
        'PictureBox3
        '
        Me.PictureBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox3.Location = New System.Drawing.Point(344, 20)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(104, 64)
        Me.PictureBox3.TabIndex = 6
        Me.PictureBox3.TabStop = False
        '
        'lst_eagle
        '
        Me.lst_eagle.Location = New System.Drawing.Point(344, 92)
        Me.lst_eagle.Name = "lst_eagle"
        Me.lst_eagle.Size = New System.Drawing.Size(104, 160)
        Me.lst_eagle.TabIndex = 7
        '
        'PictureBox4
        '
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(456, 20)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(104, 64)
        Me.PictureBox4.TabIndex = 8
        Me.PictureBox4.TabStop = False
        '
        'lst_ferrari
        '
        Me.lst_ferrari.Location = New System.Drawing.Point(456, 92)
        Me.lst_ferrari.Name = "lst_ferrari"
        Me.lst_ferrari.Size = New System.Drawing.Size(104, 160)
        Me.lst_ferrari.TabIndex = 9
        '
        'PictureBox5
        '
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(568, 20)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(104, 64)
        Me.PictureBox5.TabIndex = 10
        Me.PictureBox5.TabStop = False
        '
        'lst_lotus
        '
        Me.lst_lotus.Location = New System.Drawing.Point(568, 92)
        Me.lst_lotus.Name = "lst_lotus"
        Me.lst_lotus.Size = New System.Drawing.Size(104, 160)
        Me.lst_lotus.TabIndex = 11
        '
        'PictureBox6
        '
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(680, 20)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(104, 64)
        Me.PictureBox6.TabIndex = 12
        Me.PictureBox6.TabStop = False
        '
        'lst_murasama
        '
        Me.lst_murasama.Location = New System.Drawing.Point(680, 92)
        Me.lst_murasama.Name = "lst_murasama"
        Me.lst_murasama.Size = New System.Drawing.Size(104, 160)
        Me.lst_murasama.TabIndex = 13
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(8, 280)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(160, 28)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "Tirer les équipes"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(176, 280)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(160, 28)
        Me.Button2.TabIndex = 2
        Me.Button2.Text = "Sauvegarder"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "ini"
        Me.SaveFileDialog1.FileName = "driver.ini"
        Me.SaveFileDialog1.Filter = "Fichiers INI (*.ini)|*.ini"
        '
        'frm_team
        '
        Me.ClientSize = New System.Drawing.Size(808, 316)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Name = "frm_team"
        Me.Text = "Équipes"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
