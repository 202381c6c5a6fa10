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
        Me.host = New System.Windows.Forms.TextBox()
        Me.usrname = New System.Windows.Forms.TextBox()
        Me.pswrd = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cnct = New System.Windows.Forms.Button()
        Me.dcnct = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'host
        '
        Me.host.Location = New System.Drawing.Point(12, 41)
        Me.host.Name = "host"
        Me.host.Size = New System.Drawing.Size(270, 20)
        Me.host.TabIndex = 0
        '
        'usrname
        '
        Me.usrname.Location = New System.Drawing.Point(12, 88)
        Me.usrname.Name = "usrname"
        Me.usrname.Size = New System.Drawing.Size(270, 20)
        Me.usrname.TabIndex = 1
        '
        'pswrd
        '
        Me.pswrd.Location = New System.Drawing.Point(12, 131)
        Me.pswrd.Name = "pswrd"
        Me.pswrd.Size = New System.Drawing.Size(270, 20)
        Me.pswrd.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(83, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(131, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "GTvPn"
        '
        'cnct
        '
        Me.cnct.Location = New System.Drawing.Point(12, 167)
        Me.cnct.Name = "cnct"
        Me.cnct.Size = New System.Drawing.Size(75, 23)
        Me.cnct.TabIndex = 4
        Me.cnct.Text = "Connect"
        Me.cnct.UseVisualStyleBackColor = True
        '
        'dcnct
        '
        Me.dcnct.Enabled = False
        Me.dcnct.Location = New System.Drawing.Point(207, 167)
        Me.dcnct.Name = "dcnct"
        Me.dcnct.Size = New System.Drawing.Size(75, 23)
        Me.dcnct.TabIndex = 5
        Me.dcnct.Text = "Disconnect"
        Me.dcnct.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "Host:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 13)
        Me.Label3.TabIndex = 7
        Me.Label3.Text = "Username:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(53, 13)
        Me.Label4.TabIndex = 8
        Me.Label4.Text = "Password"
        '
        'GTvPn
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(291, 226)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dcnct)
        Me.Controls.Add(Me.cnct)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pswrd)
        Me.Controls.Add(Me.usrname)
        Me.Controls.Add(Me.host)
        Me.Name = "GTvPn"
        Me.Text = "GTvPn"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents host As System.Windows.Forms.TextBox
    Friend WithEvents usrname As System.Windows.Forms.TextBox
    Friend WithEvents pswrd As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cnct As System.Windows.Forms.Button
    Friend WithEvents dcnct As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
