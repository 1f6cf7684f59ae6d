<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLookup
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(180, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = ""
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Brown
        Me.Label2.Enabled = False
        Me.Label2.Location = New System.Drawing.Point(250, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 18)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Upd"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label20
        '
        Me.Label20.ForeColor = System.Drawing.Color.Blue
        Me.Label20.Location = New System.Drawing.Point(4, 28)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(62, 18)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "Name"
        '
        'Label4
        '
        Me.Label4.Font = My.MySettings.Default.LookupWindowFont
        Me.Label4.Location = New System.Drawing.Point(68, 28)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(228, 18)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = ""
        '
        'Label21
        '
        Me.Label21.ForeColor = System.Drawing.Color.Blue
        Me.Label21.Location = New System.Drawing.Point(4, 46)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(62, 18)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "QTH"
        '
        'Label5
        '
        Me.Label5.Font = My.MySettings.Default.LookupWindowFont
        Me.Label5.Location = New System.Drawing.Point(68, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(228, 18)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = ""
        '
        'Label22
        '
        Me.Label22.ForeColor = System.Drawing.Color.Blue
        Me.Label22.Location = New System.Drawing.Point(4, 64)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(62, 18)
        Me.Label22.TabIndex = 6
        Me.Label22.Text = "State"
        '
        'Label6
        '
        Me.Label6.Font = My.MySettings.Default.LookupWindowFont
        Me.Label6.Location = New System.Drawing.Point(68, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 18)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = ""
        '
        'Label24
        '
        Me.Label24.ForeColor = System.Drawing.Color.Blue
        Me.Label24.Location = New System.Drawing.Point(150, 64)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(60, 18)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "County"
        '
        'Label7
        '
        Me.Label7.Font = My.MySettings.Default.LookupWindowFont
        Me.Label7.Location = New System.Drawing.Point(212, 64)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(84, 18)
        Me.Label7.TabIndex = 9
        Me.Label7.Text = ""
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(4, 82)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(62, 18)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Country"
        '
        'Label8
        '
        Me.Label8.Font = My.MySettings.Default.LookupWindowFont
        Me.Label8.Location = New System.Drawing.Point(68, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(228, 18)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = ""
        '
        'Label27
        '
        Me.Label27.ForeColor = System.Drawing.Color.Blue
        Me.Label27.Location = New System.Drawing.Point(4, 100)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 18)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "Grid"
        '
        'Label9
        '
        Me.Label9.Font = My.MySettings.Default.LookupWindowFont
        Me.Label9.Location = New System.Drawing.Point(68, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(228, 18)
        Me.Label9.TabIndex = 13
        Me.Label9.Text = ""
        '
        'Label26
        '
        Me.Label26.ForeColor = System.Drawing.Color.Blue
        Me.Label26.Location = New System.Drawing.Point(4, 158)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(62, 18)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "IOTA"
        '
        'Label10
        '
        Me.Label10.Font = My.MySettings.Default.LookupWindowFont
        Me.Label10.Location = New System.Drawing.Point(68, 158)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(78, 18)
        Me.Label10.TabIndex = 15
        Me.Label10.Text = ""
        '
        'Label33
        '
        Me.Label33.ForeColor = System.Drawing.Color.Blue
        Me.Label33.Location = New System.Drawing.Point(150, 158)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(60, 18)
        Me.Label33.TabIndex = 16
        Me.Label33.Text = "QSL via"
        '
        'Label11
        '
        Me.Label11.Font = My.MySettings.Default.LookupWindowFont
        Me.Label11.Location = New System.Drawing.Point(212, 158)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 18)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = ""
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(4, 174)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(62, 18)
        Me.Label28.TabIndex = 18
        Me.Label28.Text = "District"
        '
        'Label29
        '
        Me.Label29.Location = New System.Drawing.Point(68, 174)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(78, 18)
        Me.Label29.TabIndex = 19
        Me.Label29.Text = ""
        '
        'Label30
        '
        Me.Label30.Location = New System.Drawing.Point(150, 174)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(60, 18)
        Me.Label30.TabIndex = 20
        Me.Label30.Text = "DOK"
        '
        'Label31
        '
        Me.Label31.Location = New System.Drawing.Point(212, 174)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(84, 18)
        Me.Label31.TabIndex = 21
        Me.Label31.Text = ""
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Location = New System.Drawing.Point(4, 190)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(292, 18)
        Me.LinkLabel1.TabIndex = 22
        Me.LinkLabel1.Text = ""
        '
        'LinkLabel2
        '
        Me.LinkLabel2.Location = New System.Drawing.Point(4, 206)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(292, 18)
        Me.LinkLabel2.TabIndex = 23
        Me.LinkLabel2.Text = ""
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Maroon
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Location = New System.Drawing.Point(4, 222)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 18)
        Me.Label13.TabIndex = 24
        Me.Label13.Text = "QSL"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Maroon
        Me.Label14.ForeColor = System.Drawing.Color.White
        Me.Label14.Location = New System.Drawing.Point(50, 222)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(44, 18)
        Me.Label14.TabIndex = 25
        Me.Label14.Text = "LoTW"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Maroon
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Location = New System.Drawing.Point(96, 222)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(44, 18)
        Me.Label15.TabIndex = 26
        Me.Label15.Text = "eQSL"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(150, 222)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(146, 18)
        Me.Label18.TabIndex = 27
        Me.Label18.Text = ""
        '
        'frmLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightYellow
        Me.ClientSize = New System.Drawing.Size(300, 244)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.LinkLabel2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.Label31)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label29)
        Me.Controls.Add(Me.Label28)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label33)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label26)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label27)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmLookup"
        Me.Text = "Lookup"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
End Class
