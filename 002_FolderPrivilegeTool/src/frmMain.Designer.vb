<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
		Me.txtPathName = New System.Windows.Forms.TextBox
		Me.btnApply = New System.Windows.Forms.Button
		Me.lstAvaliable = New System.Windows.Forms.ListBox
		Me.lstSelected = New System.Windows.Forms.ListBox
		Me.btnBrowse = New System.Windows.Forms.Button
		Me.Label1 = New System.Windows.Forms.Label
		Me.Label2 = New System.Windows.Forms.Label
		Me.Label3 = New System.Windows.Forms.Label
		Me.btnExit = New System.Windows.Forms.Button
		Me.btnRight = New System.Windows.Forms.Button
		Me.btnLeft = New System.Windows.Forms.Button
		Me.Label4 = New System.Windows.Forms.Label
		Me.SuspendLayout()
		'
		'txtPathName
		'
		Me.txtPathName.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.txtPathName.Location = New System.Drawing.Point(82, 212)
		Me.txtPathName.Name = "txtPathName"
		Me.txtPathName.Size = New System.Drawing.Size(376, 20)
		Me.txtPathName.TabIndex = 7
		'
		'btnApply
		'
		Me.btnApply.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnApply.Location = New System.Drawing.Point(250, 242)
		Me.btnApply.Name = "btnApply"
		Me.btnApply.Size = New System.Drawing.Size(91, 41)
		Me.btnApply.TabIndex = 10
		Me.btnApply.Text = "Apply"
		Me.btnApply.UseVisualStyleBackColor = True
		'
		'lstAvaliable
		'
		Me.lstAvaliable.FormattingEnabled = True
		Me.lstAvaliable.Location = New System.Drawing.Point(12, 38)
		Me.lstAvaliable.Name = "lstAvaliable"
		Me.lstAvaliable.Size = New System.Drawing.Size(232, 160)
		Me.lstAvaliable.TabIndex = 1
		'
		'lstSelected
		'
		Me.lstSelected.FormattingEnabled = True
		Me.lstSelected.Location = New System.Drawing.Point(289, 38)
		Me.lstSelected.Name = "lstSelected"
		Me.lstSelected.Size = New System.Drawing.Size(232, 160)
		Me.lstSelected.TabIndex = 5
		'
		'btnBrowse
		'
		Me.btnBrowse.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.btnBrowse.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnBrowse.Location = New System.Drawing.Point(464, 211)
		Me.btnBrowse.Name = "btnBrowse"
		Me.btnBrowse.Size = New System.Drawing.Size(58, 23)
		Me.btnBrowse.TabIndex = 8
		Me.btnBrowse.Text = "Browse"
		Me.btnBrowse.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label1.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label1.Location = New System.Drawing.Point(12, 9)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(232, 24)
		Me.Label1.TabIndex = 0
		Me.Label1.Text = "Available Users"
		Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label2
		'
		Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label2.Font = New System.Drawing.Font("Arial", 10.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label2.Location = New System.Drawing.Point(289, 9)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(232, 24)
		Me.Label2.TabIndex = 4
		Me.Label2.Text = "Selected Users"
		Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'Label3
		'
		Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label3.Location = New System.Drawing.Point(12, 212)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(64, 20)
		Me.Label3.TabIndex = 6
		Me.Label3.Text = "Folder"
		Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		'
		'btnExit
		'
		Me.btnExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnExit.Location = New System.Drawing.Point(394, 256)
		Me.btnExit.Name = "btnExit"
		Me.btnExit.Size = New System.Drawing.Size(128, 28)
		Me.btnExit.TabIndex = 11
		Me.btnExit.Text = "Exit"
		Me.btnExit.UseVisualStyleBackColor = True
		'
		'btnRight
		'
		Me.btnRight.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnRight.Location = New System.Drawing.Point(250, 38)
		Me.btnRight.Name = "btnRight"
		Me.btnRight.Size = New System.Drawing.Size(33, 30)
		Me.btnRight.TabIndex = 2
		Me.btnRight.Text = ">"
		Me.btnRight.UseVisualStyleBackColor = True
		'
		'btnLeft
		'
		Me.btnLeft.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.btnLeft.Location = New System.Drawing.Point(250, 74)
		Me.btnLeft.Name = "btnLeft"
		Me.btnLeft.Size = New System.Drawing.Size(33, 30)
		Me.btnLeft.TabIndex = 3
		Me.btnLeft.Text = "<"
		Me.btnLeft.UseVisualStyleBackColor = True
		'
		'Label4
		'
		Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
		Me.Label4.Location = New System.Drawing.Point(12, 243)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(232, 41)
		Me.Label4.TabIndex = 9
		Me.Label4.Text = "Give Full Access To The Selected Folder For The Selected Users"
		Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
		'
		'frmMain
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(534, 296)
		Me.ControlBox = False
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.lstSelected)
		Me.Controls.Add(Me.lstAvaliable)
		Me.Controls.Add(Me.btnBrowse)
		Me.Controls.Add(Me.btnExit)
		Me.Controls.Add(Me.btnLeft)
		Me.Controls.Add(Me.btnRight)
		Me.Controls.Add(Me.btnApply)
		Me.Controls.Add(Me.txtPathName)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MaximumSize = New System.Drawing.Size(542, 330)
		Me.MinimumSize = New System.Drawing.Size(542, 330)
		Me.Name = "frmMain"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "Privileges Tool"
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents txtPathName As System.Windows.Forms.TextBox
	Friend WithEvents btnApply As System.Windows.Forms.Button
	Friend WithEvents lstAvaliable As System.Windows.Forms.ListBox
	Friend WithEvents lstSelected As System.Windows.Forms.ListBox
	Friend WithEvents btnBrowse As System.Windows.Forms.Button
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents btnExit As System.Windows.Forms.Button
	Friend WithEvents btnRight As System.Windows.Forms.Button
	Friend WithEvents btnLeft As System.Windows.Forms.Button
	Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
