<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReg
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReg))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.cmdActivate = New System.Windows.Forms.Button
        Me.TipAct = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdExit = New System.Windows.Forms.Button
        Me.cmdNext = New System.Windows.Forms.Button
        Me.TipDemo = New System.Windows.Forms.ToolTip(Me.components)
        Me.optDemo = New System.Windows.Forms.RadioButton
        Me.TipFull = New System.Windows.Forms.ToolTip(Me.components)
        Me.optFull = New System.Windows.Forms.RadioButton
        Me.TipPur = New System.Windows.Forms.ToolTip(Me.components)
        Me.optPurchase = New System.Windows.Forms.RadioButton
        Me.TipPid = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblProduct = New System.Windows.Forms.Label
        Me.TipKey = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblActKey = New System.Windows.Forms.Label
        Me.TextBox4 = New System.Windows.Forms.TextBox
        Me.TextBox3 = New System.Windows.Forms.TextBox
        Me.TextBox2 = New System.Windows.Forms.TextBox
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.txtProduct = New System.Windows.Forms.TextBox
        Me.SelRegInfo = New System.Windows.Forms.Panel
        Me.Label1 = New System.Windows.Forms.Label
        Me.SelOptions = New System.Windows.Forms.Panel
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SelRegInfo.SuspendLayout()
        Me.SelOptions.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.ErrorImage = CType(resources.GetObject("PictureBox1.ErrorImage"), System.Drawing.Image)
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(-1, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(151, 485)
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'cmdActivate
        '
        Me.cmdActivate.BackColor = System.Drawing.SystemColors.Control
        Me.cmdActivate.Enabled = False
        Me.cmdActivate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdActivate.Location = New System.Drawing.Point(157, 23)
        Me.cmdActivate.Name = "cmdActivate"
        Me.cmdActivate.Size = New System.Drawing.Size(197, 32)
        Me.cmdActivate.TabIndex = 2
        Me.cmdActivate.Text = "Request Activation Key Online"
        Me.TipAct.SetToolTip(Me.cmdActivate, "Use this option for online activation of full version of software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ensure you have already purchased th" & _
                "e full version of the software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "If not please choose the option 'Purchase Full Version'.")
        Me.cmdActivate.UseVisualStyleBackColor = False
        '
        'TipAct
        '
        Me.TipAct.AutoPopDelay = 5000
        Me.TipAct.InitialDelay = 300
        Me.TipAct.IsBalloon = True
        Me.TipAct.ReshowDelay = 100
        '
        'cmdExit
        '
        Me.cmdExit.BackColor = System.Drawing.SystemColors.Control
        Me.cmdExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdExit.Location = New System.Drawing.Point(8, 23)
        Me.cmdExit.Name = "cmdExit"
        Me.cmdExit.Size = New System.Drawing.Size(143, 32)
        Me.cmdExit.TabIndex = 4
        Me.cmdExit.Text = "Exit"
        Me.cmdExit.UseVisualStyleBackColor = False
        '
        'cmdNext
        '
        Me.cmdNext.BackColor = System.Drawing.SystemColors.Control
        Me.cmdNext.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdNext.Location = New System.Drawing.Point(360, 23)
        Me.cmdNext.Name = "cmdNext"
        Me.cmdNext.Size = New System.Drawing.Size(141, 32)
        Me.cmdNext.TabIndex = 5
        Me.cmdNext.Text = "Next"
        Me.cmdNext.UseVisualStyleBackColor = False
        '
        'TipDemo
        '
        Me.TipDemo.IsBalloon = True
        '
        'optDemo
        '
        Me.optDemo.AutoSize = True
        Me.optDemo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optDemo.Location = New System.Drawing.Point(27, 42)
        Me.optDemo.Name = "optDemo"
        Me.optDemo.Size = New System.Drawing.Size(140, 20)
        Me.optDemo.TabIndex = 0
        Me.optDemo.TabStop = True
        Me.optDemo.Text = "Use Demo Version"
        Me.TipDemo.SetToolTip(Me.optDemo, "Demo Version allows you to try the software." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "It has limited number of questions.")
        Me.optDemo.UseVisualStyleBackColor = True
        '
        'TipFull
        '
        Me.TipFull.IsBalloon = True
        '
        'optFull
        '
        Me.optFull.AutoSize = True
        Me.optFull.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optFull.Location = New System.Drawing.Point(27, 79)
        Me.optFull.Name = "optFull"
        Me.optFull.Size = New System.Drawing.Size(124, 20)
        Me.optFull.TabIndex = 1
        Me.optFull.TabStop = True
        Me.optFull.Text = "Use Full Version"
        Me.TipFull.SetToolTip(Me.optFull, "Use this option if you already have porduct activation key." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Otherwise click on 'Request Activation Key Online" & _
                "' to begin" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "product activation process.")
        Me.optFull.UseVisualStyleBackColor = True
        '
        'TipPur
        '
        Me.TipPur.IsBalloon = True
        '
        'optPurchase
        '
        Me.optPurchase.AutoSize = True
        Me.optPurchase.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.optPurchase.Location = New System.Drawing.Point(27, 120)
        Me.optPurchase.Name = "optPurchase"
        Me.optPurchase.Size = New System.Drawing.Size(156, 20)
        Me.optPurchase.TabIndex = 2
        Me.optPurchase.TabStop = True
        Me.optPurchase.Text = "Purchase Full Version"
        Me.TipPur.SetToolTip(Me.optPurchase, "This will enables you to purchase " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "full version of the software")
        Me.optPurchase.UseVisualStyleBackColor = True
        '
        'TipPid
        '
        Me.TipPid.IsBalloon = True
        '
        'lblProduct
        '
        Me.lblProduct.AutoSize = True
        Me.lblProduct.Enabled = False
        Me.lblProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProduct.Location = New System.Drawing.Point(24, 57)
        Me.lblProduct.Name = "lblProduct"
        Me.lblProduct.Size = New System.Drawing.Size(70, 16)
        Me.lblProduct.TabIndex = 0
        Me.lblProduct.Text = "Product ID"
        Me.TipPid.SetToolTip(Me.lblProduct, "This number is unique to your system")
        '
        'TipKey
        '
        Me.TipKey.IsBalloon = True
        '
        'lblActKey
        '
        Me.lblActKey.AutoSize = True
        Me.lblActKey.Enabled = False
        Me.lblActKey.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActKey.Location = New System.Drawing.Point(24, 114)
        Me.lblActKey.Name = "lblActKey"
        Me.lblActKey.Size = New System.Drawing.Size(92, 16)
        Me.lblActKey.TabIndex = 1
        Me.lblActKey.Text = "Activation Key"
        Me.TipKey.SetToolTip(Me.lblActKey, "This is the activation key you receive in your" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "registered e-mail id.")
        '
        'TextBox4
        '
        Me.TextBox4.BackColor = System.Drawing.Color.GhostWhite
        Me.TextBox4.Enabled = False
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.Location = New System.Drawing.Point(404, 114)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(82, 22)
        Me.TextBox4.TabIndex = 6
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.GhostWhite
        Me.TextBox3.Enabled = False
        Me.TextBox3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(313, 114)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(85, 22)
        Me.TextBox3.TabIndex = 5
        '
        'TextBox2
        '
        Me.TextBox2.BackColor = System.Drawing.Color.GhostWhite
        Me.TextBox2.Enabled = False
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(230, 114)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(77, 22)
        Me.TextBox2.TabIndex = 4
        '
        'TextBox1
        '
        Me.TextBox1.BackColor = System.Drawing.Color.GhostWhite
        Me.TextBox1.Enabled = False
        Me.TextBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(146, 114)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(78, 22)
        Me.TextBox1.TabIndex = 3
        '
        'txtProduct
        '
        Me.txtProduct.BackColor = System.Drawing.Color.GhostWhite
        Me.txtProduct.Enabled = False
        Me.txtProduct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtProduct.Location = New System.Drawing.Point(146, 57)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.ReadOnly = True
        Me.txtProduct.Size = New System.Drawing.Size(340, 22)
        Me.txtProduct.TabIndex = 2
        '
        'SelRegInfo
        '
        Me.SelRegInfo.BackColor = System.Drawing.Color.GhostWhite
        Me.SelRegInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SelRegInfo.Controls.Add(Me.Label1)
        Me.SelRegInfo.Controls.Add(Me.TextBox4)
        Me.SelRegInfo.Controls.Add(Me.txtProduct)
        Me.SelRegInfo.Controls.Add(Me.TextBox3)
        Me.SelRegInfo.Controls.Add(Me.lblProduct)
        Me.SelRegInfo.Controls.Add(Me.TextBox2)
        Me.SelRegInfo.Controls.Add(Me.lblActKey)
        Me.SelRegInfo.Controls.Add(Me.TextBox1)
        Me.SelRegInfo.Location = New System.Drawing.Point(174, 203)
        Me.SelRegInfo.Name = "SelRegInfo"
        Me.SelRegInfo.Size = New System.Drawing.Size(516, 176)
        Me.SelRegInfo.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Enabled = False
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(3, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(172, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Registration Information"
        '
        'SelOptions
        '
        Me.SelOptions.BackColor = System.Drawing.Color.GhostWhite
        Me.SelOptions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SelOptions.Controls.Add(Me.Label2)
        Me.SelOptions.Controls.Add(Me.optDemo)
        Me.SelOptions.Controls.Add(Me.optPurchase)
        Me.SelOptions.Controls.Add(Me.optFull)
        Me.SelOptions.Location = New System.Drawing.Point(174, 24)
        Me.SelOptions.Name = "SelOptions"
        Me.SelOptions.Size = New System.Drawing.Size(515, 160)
        Me.SelOptions.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(7, 10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(109, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Select Version"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.GhostWhite
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.cmdExit)
        Me.Panel1.Controls.Add(Me.cmdActivate)
        Me.Panel1.Controls.Add(Me.cmdNext)
        Me.Panel1.Location = New System.Drawing.Point(172, 400)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(517, 71)
        Me.Panel1.TabIndex = 9
        '
        'frmReg
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Snow
        Me.ClientSize = New System.Drawing.Size(714, 483)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.SelOptions)
        Me.Controls.Add(Me.SelRegInfo)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmReg"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Registration"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SelRegInfo.ResumeLayout(False)
        Me.SelRegInfo.PerformLayout()
        Me.SelOptions.ResumeLayout(False)
        Me.SelOptions.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdActivate As System.Windows.Forms.Button
    Friend WithEvents TipAct As System.Windows.Forms.ToolTip
    Friend WithEvents cmdExit As System.Windows.Forms.Button
    Friend WithEvents cmdNext As System.Windows.Forms.Button
    Friend WithEvents optDemo As System.Windows.Forms.RadioButton
    Friend WithEvents TipDemo As System.Windows.Forms.ToolTip
    Friend WithEvents optPurchase As System.Windows.Forms.RadioButton
    Friend WithEvents TipPur As System.Windows.Forms.ToolTip
    Friend WithEvents optFull As System.Windows.Forms.RadioButton
    Friend WithEvents TipFull As System.Windows.Forms.ToolTip
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents txtProduct As System.Windows.Forms.TextBox
    Friend WithEvents lblActKey As System.Windows.Forms.Label
    Friend WithEvents lblProduct As System.Windows.Forms.Label
    Friend WithEvents TipKey As System.Windows.Forms.ToolTip
    Friend WithEvents TipPid As System.Windows.Forms.ToolTip
    Friend WithEvents SelRegInfo As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents SelOptions As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
