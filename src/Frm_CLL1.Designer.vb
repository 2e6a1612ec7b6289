<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_CLL1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_CLL1))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Cmd_Help = New System.Windows.Forms.Button()
        Me.Cmd_Cancel = New System.Windows.Forms.Button()
        Me.Cmd_Clc = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.RLon3a = New System.Windows.Forms.Label()
        Me.RLon3 = New System.Windows.Forms.Label()
        Me.RLat3a = New System.Windows.Forms.Label()
        Me.RLat3 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Lon3 = New System.Windows.Forms.TextBox()
        Me.Lat3 = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.RLon2a = New System.Windows.Forms.Label()
        Me.RLon2 = New System.Windows.Forms.Label()
        Me.RLat2a = New System.Windows.Forms.Label()
        Me.Rlat2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Lon2 = New System.Windows.Forms.TextBox()
        Me.Lat2 = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.RLon1a = New System.Windows.Forms.Label()
        Me.RLon1 = New System.Windows.Forms.Label()
        Me.RLat1A = New System.Windows.Forms.Label()
        Me.RLat1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Lon1 = New System.Windows.Forms.TextBox()
        Me.Lat1 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.OptClc3 = New System.Windows.Forms.RadioButton()
        Me.OptClc2 = New System.Windows.Forms.RadioButton()
        Me.OptClc1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Cmd_Help)
        Me.GroupBox1.Controls.Add(Me.Cmd_Cancel)
        Me.GroupBox1.Controls.Add(Me.Cmd_Clc)
        Me.GroupBox1.Controls.Add(Me.GroupBox4)
        Me.GroupBox1.Controls.Add(Me.GroupBox3)
        Me.GroupBox1.Controls.Add(Me.GroupBox2)
        Me.GroupBox1.Controls.Add(Me.OptClc3)
        Me.GroupBox1.Controls.Add(Me.OptClc2)
        Me.GroupBox1.Controls.Add(Me.OptClc1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(529, 456)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Cmd_Help
        '
        Me.Cmd_Help.Enabled = False
        Me.Cmd_Help.Image = CType(resources.GetObject("Cmd_Help.Image"), System.Drawing.Image)
        Me.Cmd_Help.Location = New System.Drawing.Point(256, 415)
        Me.Cmd_Help.Name = "Cmd_Help"
        Me.Cmd_Help.Size = New System.Drawing.Size(25, 23)
        Me.Cmd_Help.TabIndex = 8
        Me.Cmd_Help.UseVisualStyleBackColor = True
        '
        'Cmd_Cancel
        '
        Me.Cmd_Cancel.Location = New System.Drawing.Point(352, 412)
        Me.Cmd_Cancel.Name = "Cmd_Cancel"
        Me.Cmd_Cancel.Size = New System.Drawing.Size(86, 27)
        Me.Cmd_Cancel.TabIndex = 7
        Me.Cmd_Cancel.Text = "Quit"
        Me.Cmd_Cancel.UseVisualStyleBackColor = True
        '
        'Cmd_Clc
        '
        Me.Cmd_Clc.Location = New System.Drawing.Point(98, 412)
        Me.Cmd_Clc.Name = "Cmd_Clc"
        Me.Cmd_Clc.Size = New System.Drawing.Size(86, 27)
        Me.Cmd_Clc.TabIndex = 6
        Me.Cmd_Clc.Text = "Calculate"
        Me.Cmd_Clc.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.RLon3a)
        Me.GroupBox4.Controls.Add(Me.RLon3)
        Me.GroupBox4.Controls.Add(Me.RLat3a)
        Me.GroupBox4.Controls.Add(Me.RLat3)
        Me.GroupBox4.Controls.Add(Me.Label17)
        Me.GroupBox4.Controls.Add(Me.Lon3)
        Me.GroupBox4.Controls.Add(Me.Lat3)
        Me.GroupBox4.Controls.Add(Me.Label18)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label20)
        Me.GroupBox4.Location = New System.Drawing.Point(47, 287)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(465, 109)
        Me.GroupBox4.TabIndex = 5
        Me.GroupBox4.TabStop = False
        '
        'RLon3a
        '
        Me.RLon3a.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLon3a.Location = New System.Drawing.Point(340, 69)
        Me.RLon3a.Name = "RLon3a"
        Me.RLon3a.Size = New System.Drawing.Size(97, 15)
        Me.RLon3a.TabIndex = 9
        '
        'RLon3
        '
        Me.RLon3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLon3.Location = New System.Drawing.Point(216, 69)
        Me.RLon3.Name = "RLon3"
        Me.RLon3.Size = New System.Drawing.Size(97, 15)
        Me.RLon3.TabIndex = 8
        '
        'RLat3a
        '
        Me.RLat3a.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLat3a.Location = New System.Drawing.Point(340, 42)
        Me.RLat3a.Name = "RLat3a"
        Me.RLat3a.Size = New System.Drawing.Size(97, 15)
        Me.RLat3a.TabIndex = 7
        '
        'RLat3
        '
        Me.RLat3.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLat3.Location = New System.Drawing.Point(216, 42)
        Me.RLat3.Name = "RLat3"
        Me.RLat3.Size = New System.Drawing.Size(97, 15)
        Me.RLat3.TabIndex = 6
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(216, 20)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(109, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Results :"
        '
        'Lon3
        '
        Me.Lon3.Location = New System.Drawing.Point(89, 68)
        Me.Lon3.Name = "Lon3"
        Me.Lon3.Size = New System.Drawing.Size(82, 20)
        Me.Lon3.TabIndex = 4
        Me.Lon3.Text = "E25:23.56"
        '
        'Lat3
        '
        Me.Lat3.Location = New System.Drawing.Point(89, 42)
        Me.Lat3.Name = "Lat3"
        Me.Lat3.Size = New System.Drawing.Size(82, 20)
        Me.Lat3.TabIndex = 3
        Me.Lat3.Text = "N1:2:3.44"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(20, 70)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(88, 15)
        Me.Label18.TabIndex = 2
        Me.Label18.Text = "Longitude :"
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(20, 45)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(88, 15)
        Me.Label19.TabIndex = 1
        Me.Label19.Text = "Latitude :"
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(9, 20)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(201, 17)
        Me.Label20.TabIndex = 0
        Me.Label20.Text = "N/E, degrees, minutes, seconds :"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label5)
        Me.GroupBox3.Controls.Add(Me.RLon2a)
        Me.GroupBox3.Controls.Add(Me.RLon2)
        Me.GroupBox3.Controls.Add(Me.RLat2a)
        Me.GroupBox3.Controls.Add(Me.Rlat2)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Lon2)
        Me.GroupBox3.Controls.Add(Me.Lat2)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Location = New System.Drawing.Point(47, 146)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(465, 121)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(63, 92)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(240, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "West or South : negative value"
        '
        'RLon2a
        '
        Me.RLon2a.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLon2a.Location = New System.Drawing.Point(340, 69)
        Me.RLon2a.Name = "RLon2a"
        Me.RLon2a.Size = New System.Drawing.Size(97, 15)
        Me.RLon2a.TabIndex = 9
        '
        'RLon2
        '
        Me.RLon2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLon2.Location = New System.Drawing.Point(216, 69)
        Me.RLon2.Name = "RLon2"
        Me.RLon2.Size = New System.Drawing.Size(97, 15)
        Me.RLon2.TabIndex = 8
        '
        'RLat2a
        '
        Me.RLat2a.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLat2a.Location = New System.Drawing.Point(340, 42)
        Me.RLat2a.Name = "RLat2a"
        Me.RLat2a.Size = New System.Drawing.Size(97, 15)
        Me.RLat2a.TabIndex = 7
        '
        'Rlat2
        '
        Me.Rlat2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Rlat2.Location = New System.Drawing.Point(216, 42)
        Me.Rlat2.Name = "Rlat2"
        Me.Rlat2.Size = New System.Drawing.Size(97, 15)
        Me.Rlat2.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(216, 20)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Results :"
        '
        'Lon2
        '
        Me.Lon2.Location = New System.Drawing.Point(89, 68)
        Me.Lon2.Name = "Lon2"
        Me.Lon2.Size = New System.Drawing.Size(82, 20)
        Me.Lon2.TabIndex = 4
        Me.Lon2.Text = "00011222E"
        '
        'Lat2
        '
        Me.Lat2.Location = New System.Drawing.Point(89, 42)
        Me.Lat2.Name = "Lat2"
        Me.Lat2.Size = New System.Drawing.Size(82, 20)
        Me.Lat2.TabIndex = 3
        Me.Lat2.Text = "0011222N"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 70)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 15)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Longitude :"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(20, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(88, 15)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Latitude :"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(6, 22)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(196, 17)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Degrees,  min., 1/000 min, N/E :"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.RLon1a)
        Me.GroupBox2.Controls.Add(Me.RLon1)
        Me.GroupBox2.Controls.Add(Me.RLat1A)
        Me.GroupBox2.Controls.Add(Me.RLat1)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Lon1)
        Me.GroupBox2.Controls.Add(Me.Lat1)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Location = New System.Drawing.Point(47, 19)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(465, 109)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        '
        'RLon1a
        '
        Me.RLon1a.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLon1a.Location = New System.Drawing.Point(340, 71)
        Me.RLon1a.Name = "RLon1a"
        Me.RLon1a.Size = New System.Drawing.Size(97, 15)
        Me.RLon1a.TabIndex = 9
        '
        'RLon1
        '
        Me.RLon1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLon1.Location = New System.Drawing.Point(216, 71)
        Me.RLon1.Name = "RLon1"
        Me.RLon1.Size = New System.Drawing.Size(97, 15)
        Me.RLon1.TabIndex = 8
        '
        'RLat1A
        '
        Me.RLat1A.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLat1A.Location = New System.Drawing.Point(340, 44)
        Me.RLat1A.Name = "RLat1A"
        Me.RLat1A.Size = New System.Drawing.Size(97, 15)
        Me.RLat1A.TabIndex = 7
        '
        'RLat1
        '
        Me.RLat1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.RLat1.Location = New System.Drawing.Point(216, 44)
        Me.RLat1.Name = "RLat1"
        Me.RLat1.Size = New System.Drawing.Size(97, 15)
        Me.RLat1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(216, 22)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 13)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Results :"
        '
        'Lon1
        '
        Me.Lon1.Location = New System.Drawing.Point(89, 68)
        Me.Lon1.Name = "Lon1"
        Me.Lon1.Size = New System.Drawing.Size(82, 20)
        Me.Lon1.TabIndex = 4
        Me.Lon1.Text = "1,12345"
        '
        'Lat1
        '
        Me.Lat1.Location = New System.Drawing.Point(89, 42)
        Me.Lat1.Name = "Lat1"
        Me.Lat1.Size = New System.Drawing.Size(82, 20)
        Me.Lat1.TabIndex = 3
        Me.Lat1.Text = "1,12345"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(20, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(88, 15)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Longitude :"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(20, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 15)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Latitude :"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(146, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Decimal degrees : -1,12345"
        '
        'OptClc3
        '
        Me.OptClc3.Location = New System.Drawing.Point(15, 331)
        Me.OptClc3.Name = "OptClc3"
        Me.OptClc3.Size = New System.Drawing.Size(17, 18)
        Me.OptClc3.TabIndex = 2
        Me.OptClc3.UseVisualStyleBackColor = True
        '
        'OptClc2
        '
        Me.OptClc2.Location = New System.Drawing.Point(15, 191)
        Me.OptClc2.Name = "OptClc2"
        Me.OptClc2.Size = New System.Drawing.Size(17, 18)
        Me.OptClc2.TabIndex = 1
        Me.OptClc2.UseVisualStyleBackColor = True
        '
        'OptClc1
        '
        Me.OptClc1.Checked = True
        Me.OptClc1.Location = New System.Drawing.Point(15, 63)
        Me.OptClc1.Name = "OptClc1"
        Me.OptClc1.Size = New System.Drawing.Size(17, 18)
        Me.OptClc1.TabIndex = 0
        Me.OptClc1.TabStop = True
        Me.OptClc1.UseVisualStyleBackColor = True
        '
        'Frm_CLL1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(552, 485)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_CLL1"
        Me.ShowInTaskbar = False
        Me.Text = "Latitude/Longitude "
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OptClc3 As System.Windows.Forms.RadioButton
    Friend WithEvents OptClc2 As System.Windows.Forms.RadioButton
    Friend WithEvents OptClc1 As System.Windows.Forms.RadioButton
    Friend WithEvents RLat1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Lon1 As System.Windows.Forms.TextBox
    Friend WithEvents Lat1 As System.Windows.Forms.TextBox
    Friend WithEvents RLon1a As System.Windows.Forms.Label
    Friend WithEvents RLon1 As System.Windows.Forms.Label
    Friend WithEvents RLat1A As System.Windows.Forms.Label
    Friend WithEvents Cmd_Help As System.Windows.Forms.Button
    Friend WithEvents Cmd_Cancel As System.Windows.Forms.Button
    Friend WithEvents Cmd_Clc As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents RLon3a As System.Windows.Forms.Label
    Friend WithEvents RLon3 As System.Windows.Forms.Label
    Friend WithEvents RLat3a As System.Windows.Forms.Label
    Friend WithEvents RLat3 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Lon3 As System.Windows.Forms.TextBox
    Friend WithEvents Lat3 As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RLon2a As System.Windows.Forms.Label
    Friend WithEvents RLon2 As System.Windows.Forms.Label
    Friend WithEvents RLat2a As System.Windows.Forms.Label
    Friend WithEvents Rlat2 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Lon2 As System.Windows.Forms.TextBox
    Friend WithEvents Lat2 As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
End Class
