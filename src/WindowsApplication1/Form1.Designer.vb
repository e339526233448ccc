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
        Me.btn_connect = New System.Windows.Forms.Button()
        Me.btn_discon = New System.Windows.Forms.Button()
        Me.lbl_socketstate = New System.Windows.Forms.Label()
        Me.lbl_machinestate = New System.Windows.Forms.Label()
        Me.lbl_error = New System.Windows.Forms.Label()
        Me.txt_designname = New System.Windows.Forms.TextBox()
        Me.btn_assigndesign = New System.Windows.Forms.Button()
        Me.btn_startmarking = New System.Windows.Forms.Button()
        Me.lbl_dsgassigned = New System.Windows.Forms.Label()
        Me.lbl_marking = New System.Windows.Forms.Label()
        Me.btn_switch = New System.Windows.Forms.Button()
        Me.txt_blocknumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txt_marktext = New System.Windows.Forms.TextBox()
        Me.btn_assignblkno = New System.Windows.Forms.Button()
        Me.btn_assigntext = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'btn_connect
        '
        Me.btn_connect.Location = New System.Drawing.Point(22, 12)
        Me.btn_connect.Name = "btn_connect"
        Me.btn_connect.Size = New System.Drawing.Size(182, 23)
        Me.btn_connect.TabIndex = 0
        Me.btn_connect.Text = "Connect"
        Me.btn_connect.UseVisualStyleBackColor = True
        '
        'btn_discon
        '
        Me.btn_discon.Location = New System.Drawing.Point(22, 41)
        Me.btn_discon.Name = "btn_discon"
        Me.btn_discon.Size = New System.Drawing.Size(182, 23)
        Me.btn_discon.TabIndex = 1
        Me.btn_discon.Text = "Disconnect"
        Me.btn_discon.UseVisualStyleBackColor = True
        '
        'lbl_socketstate
        '
        Me.lbl_socketstate.AutoSize = True
        Me.lbl_socketstate.Location = New System.Drawing.Point(220, 12)
        Me.lbl_socketstate.Name = "lbl_socketstate"
        Me.lbl_socketstate.Size = New System.Drawing.Size(39, 13)
        Me.lbl_socketstate.TabIndex = 2
        Me.lbl_socketstate.Text = "Label1"
        '
        'lbl_machinestate
        '
        Me.lbl_machinestate.AutoSize = True
        Me.lbl_machinestate.Location = New System.Drawing.Point(220, 25)
        Me.lbl_machinestate.Name = "lbl_machinestate"
        Me.lbl_machinestate.Size = New System.Drawing.Size(39, 13)
        Me.lbl_machinestate.TabIndex = 2
        Me.lbl_machinestate.Text = "Label1"
        '
        'lbl_error
        '
        Me.lbl_error.AutoSize = True
        Me.lbl_error.Location = New System.Drawing.Point(220, 41)
        Me.lbl_error.Name = "lbl_error"
        Me.lbl_error.Size = New System.Drawing.Size(39, 13)
        Me.lbl_error.TabIndex = 2
        Me.lbl_error.Text = "Label1"
        '
        'txt_designname
        '
        Me.txt_designname.Location = New System.Drawing.Point(223, 70)
        Me.txt_designname.Name = "txt_designname"
        Me.txt_designname.Size = New System.Drawing.Size(405, 20)
        Me.txt_designname.TabIndex = 3
        Me.txt_designname.Text = "Type the design file name with path"
        '
        'btn_assigndesign
        '
        Me.btn_assigndesign.Location = New System.Drawing.Point(22, 70)
        Me.btn_assigndesign.Name = "btn_assigndesign"
        Me.btn_assigndesign.Size = New System.Drawing.Size(182, 23)
        Me.btn_assigndesign.TabIndex = 1
        Me.btn_assigndesign.Text = "Assign Design"
        Me.btn_assigndesign.UseVisualStyleBackColor = True
        '
        'btn_startmarking
        '
        Me.btn_startmarking.Location = New System.Drawing.Point(22, 99)
        Me.btn_startmarking.Name = "btn_startmarking"
        Me.btn_startmarking.Size = New System.Drawing.Size(182, 23)
        Me.btn_startmarking.TabIndex = 1
        Me.btn_startmarking.Text = "Start Marking"
        Me.btn_startmarking.UseVisualStyleBackColor = True
        '
        'lbl_dsgassigned
        '
        Me.lbl_dsgassigned.AutoSize = True
        Me.lbl_dsgassigned.Location = New System.Drawing.Point(635, 70)
        Me.lbl_dsgassigned.Name = "lbl_dsgassigned"
        Me.lbl_dsgassigned.Size = New System.Drawing.Size(39, 13)
        Me.lbl_dsgassigned.TabIndex = 4
        Me.lbl_dsgassigned.Text = "Label1"
        '
        'lbl_marking
        '
        Me.lbl_marking.AutoSize = True
        Me.lbl_marking.Location = New System.Drawing.Point(223, 108)
        Me.lbl_marking.Name = "lbl_marking"
        Me.lbl_marking.Size = New System.Drawing.Size(39, 13)
        Me.lbl_marking.TabIndex = 5
        Me.lbl_marking.Text = "Label1"
        '
        'btn_switch
        '
        Me.btn_switch.Location = New System.Drawing.Point(22, 129)
        Me.btn_switch.Name = "btn_switch"
        Me.btn_switch.Size = New System.Drawing.Size(182, 23)
        Me.btn_switch.TabIndex = 6
        Me.btn_switch.Text = "Start Marking with Switch"
        Me.btn_switch.UseVisualStyleBackColor = True
        '
        'txt_blocknumber
        '
        Me.txt_blocknumber.Location = New System.Drawing.Point(427, 158)
        Me.txt_blocknumber.Name = "txt_blocknumber"
        Me.txt_blocknumber.Size = New System.Drawing.Size(100, 20)
        Me.txt_blocknumber.TabIndex = 7
        Me.txt_blocknumber.Text = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(223, 164)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "Please specify the Block Number"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(223, 191)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(163, 13)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Please Specify the Marking Text."
        '
        'txt_marktext
        '
        Me.txt_marktext.Location = New System.Drawing.Point(427, 191)
        Me.txt_marktext.Name = "txt_marktext"
        Me.txt_marktext.Size = New System.Drawing.Size(100, 20)
        Me.txt_marktext.TabIndex = 9
        '
        'btn_assignblkno
        '
        Me.btn_assignblkno.Location = New System.Drawing.Point(22, 156)
        Me.btn_assignblkno.Name = "btn_assignblkno"
        Me.btn_assignblkno.Size = New System.Drawing.Size(182, 23)
        Me.btn_assignblkno.TabIndex = 10
        Me.btn_assignblkno.Text = "Assign Block Number"
        Me.btn_assignblkno.UseVisualStyleBackColor = True
        '
        'btn_assigntext
        '
        Me.btn_assigntext.Location = New System.Drawing.Point(22, 186)
        Me.btn_assigntext.Name = "btn_assigntext"
        Me.btn_assigntext.Size = New System.Drawing.Size(182, 23)
        Me.btn_assigntext.TabIndex = 11
        Me.btn_assigntext.Text = "Assign Marking Text"
        Me.btn_assigntext.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(22, 215)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(182, 23)
        Me.Button1.TabIndex = 12
        Me.Button1.Text = "Reset Emergency"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(817, 338)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btn_assigntext)
        Me.Controls.Add(Me.btn_assignblkno)
        Me.Controls.Add(Me.txt_marktext)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txt_blocknumber)
        Me.Controls.Add(Me.btn_switch)
        Me.Controls.Add(Me.lbl_marking)
        Me.Controls.Add(Me.lbl_dsgassigned)
        Me.Controls.Add(Me.txt_designname)
        Me.Controls.Add(Me.lbl_error)
        Me.Controls.Add(Me.lbl_machinestate)
        Me.Controls.Add(Me.lbl_socketstate)
        Me.Controls.Add(Me.btn_startmarking)
        Me.Controls.Add(Me.btn_assigndesign)
        Me.Controls.Add(Me.btn_discon)
        Me.Controls.Add(Me.btn_connect)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_connect As System.Windows.Forms.Button
    Friend WithEvents btn_discon As System.Windows.Forms.Button
    Friend WithEvents lbl_socketstate As System.Windows.Forms.Label
    Friend WithEvents lbl_machinestate As System.Windows.Forms.Label
    Friend WithEvents lbl_error As System.Windows.Forms.Label
    Friend WithEvents txt_designname As System.Windows.Forms.TextBox
    Friend WithEvents btn_assigndesign As System.Windows.Forms.Button
    Friend WithEvents btn_startmarking As System.Windows.Forms.Button
    Friend WithEvents lbl_dsgassigned As System.Windows.Forms.Label
    Friend WithEvents lbl_marking As System.Windows.Forms.Label
    Friend WithEvents btn_switch As System.Windows.Forms.Button
    Friend WithEvents txt_blocknumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txt_marktext As System.Windows.Forms.TextBox
    Friend WithEvents btn_assignblkno As System.Windows.Forms.Button
    Friend WithEvents btn_assigntext As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
