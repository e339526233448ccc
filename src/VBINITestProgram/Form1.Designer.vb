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
        Me.button6 = New System.Windows.Forms.Button()
        Me.button5 = New System.Windows.Forms.Button()
        Me.label4 = New System.Windows.Forms.Label()
        Me.checkBox1 = New System.Windows.Forms.CheckBox()
        Me.button4 = New System.Windows.Forms.Button()
        Me.button3 = New System.Windows.Forms.Button()
        Me.button2 = New System.Windows.Forms.Button()
        Me.button1 = New System.Windows.Forms.Button()
        Me.txtBlock2Value = New System.Windows.Forms.TextBox()
        Me.label2 = New System.Windows.Forms.Label()
        Me.textBox2 = New System.Windows.Forms.TextBox()
        Me.label5 = New System.Windows.Forms.Label()
        Me.textBox1 = New System.Windows.Forms.TextBox()
        Me.label3 = New System.Windows.Forms.Label()
        Me.txtBlock1Value = New System.Windows.Forms.TextBox()
        Me.label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'button6
        '
        Me.button6.Location = New System.Drawing.Point(11, 263)
        Me.button6.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.button6.Name = "button6"
        Me.button6.Size = New System.Drawing.Size(136, 23)
        Me.button6.TabIndex = 36
        Me.button6.Text = "Reset Emergency"
        Me.button6.UseVisualStyleBackColor = True
        '
        'button5
        '
        Me.button5.Location = New System.Drawing.Point(11, 218)
        Me.button5.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.button5.Name = "button5"
        Me.button5.Size = New System.Drawing.Size(136, 23)
        Me.button5.TabIndex = 35
        Me.button5.Text = "Stop Marking"
        Me.button5.UseVisualStyleBackColor = True
        '
        'label4
        '
        Me.label4.AutoSize = True
        Me.label4.Location = New System.Drawing.Point(189, 218)
        Me.label4.Name = "label4"
        Me.label4.Size = New System.Drawing.Size(46, 17)
        Me.label4.TabIndex = 34
        Me.label4.Text = "label4"
        '
        'checkBox1
        '
        Me.checkBox1.AutoSize = True
        Me.checkBox1.Location = New System.Drawing.Point(590, 116)
        Me.checkBox1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.checkBox1.Name = "checkBox1"
        Me.checkBox1.Size = New System.Drawing.Size(104, 21)
        Me.checkBox1.TabIndex = 33
        Me.checkBox1.Text = "Start Switch"
        Me.checkBox1.UseVisualStyleBackColor = True
        '
        'button4
        '
        Me.button4.Location = New System.Drawing.Point(11, 61)
        Me.button4.Margin = New System.Windows.Forms.Padding(4)
        Me.button4.Name = "button4"
        Me.button4.Size = New System.Drawing.Size(136, 28)
        Me.button4.TabIndex = 32
        Me.button4.Text = "Open Design"
        Me.button4.UseVisualStyleBackColor = True
        '
        'button3
        '
        Me.button3.Location = New System.Drawing.Point(10, 114)
        Me.button3.Margin = New System.Windows.Forms.Padding(4)
        Me.button3.Name = "button3"
        Me.button3.Size = New System.Drawing.Size(137, 28)
        Me.button3.TabIndex = 31
        Me.button3.Text = "Start Marking"
        Me.button3.UseVisualStyleBackColor = True
        '
        'button2
        '
        Me.button2.Location = New System.Drawing.Point(10, 170)
        Me.button2.Margin = New System.Windows.Forms.Padding(4)
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(137, 28)
        Me.button2.TabIndex = 30
        Me.button2.Text = "Disconnect"
        Me.button2.UseVisualStyleBackColor = True
        '
        'button1
        '
        Me.button1.Location = New System.Drawing.Point(10, 13)
        Me.button1.Margin = New System.Windows.Forms.Padding(4)
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(137, 28)
        Me.button1.TabIndex = 29
        Me.button1.Text = "Connect"
        Me.button1.UseVisualStyleBackColor = True
        '
        'txtBlock2Value
        '
        Me.txtBlock2Value.Location = New System.Drawing.Point(323, 168)
        Me.txtBlock2Value.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBlock2Value.Name = "txtBlock2Value"
        Me.txtBlock2Value.Size = New System.Drawing.Size(217, 22)
        Me.txtBlock2Value.TabIndex = 28
        '
        'label2
        '
        Me.label2.AutoSize = True
        Me.label2.Location = New System.Drawing.Point(189, 172)
        Me.label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(85, 17)
        Me.label2.TabIndex = 27
        Me.label2.Text = "Block 2 Text"
        '
        'textBox2
        '
        Me.textBox2.Location = New System.Drawing.Point(323, 13)
        Me.textBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.textBox2.Name = "textBox2"
        Me.textBox2.Size = New System.Drawing.Size(711, 22)
        Me.textBox2.TabIndex = 24
        Me.textBox2.Text = "C:\RenvoTia 2019\1.0.0.5\automation.ini"
        '
        'label5
        '
        Me.label5.AutoSize = True
        Me.label5.Location = New System.Drawing.Point(189, 16)
        Me.label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(119, 17)
        Me.label5.TabIndex = 21
        Me.label5.Text = "Auto file with path"
        '
        'textBox1
        '
        Me.textBox1.Location = New System.Drawing.Point(323, 61)
        Me.textBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.textBox1.Name = "textBox1"
        Me.textBox1.Size = New System.Drawing.Size(711, 22)
        Me.textBox1.TabIndex = 25
        Me.textBox1.Text = "C:/RenvoTia 2019/1.0.0.5/Designs/autotest1.sed"
        '
        'label3
        '
        Me.label3.AutoSize = True
        Me.label3.Location = New System.Drawing.Point(189, 64)
        Me.label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label3.Name = "label3"
        Me.label3.Size = New System.Drawing.Size(93, 17)
        Me.label3.TabIndex = 22
        Me.label3.Text = "Design Name"
        '
        'txtBlock1Value
        '
        Me.txtBlock1Value.Location = New System.Drawing.Point(323, 117)
        Me.txtBlock1Value.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBlock1Value.Name = "txtBlock1Value"
        Me.txtBlock1Value.Size = New System.Drawing.Size(217, 22)
        Me.txtBlock1Value.TabIndex = 26
        '
        'label1
        '
        Me.label1.AutoSize = True
        Me.label1.Location = New System.Drawing.Point(189, 121)
        Me.label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label1.Name = "label1"
        Me.label1.Size = New System.Drawing.Size(85, 17)
        Me.label1.TabIndex = 23
        Me.label1.Text = "Block 1 Text"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1053, 310)
        Me.Controls.Add(Me.button6)
        Me.Controls.Add(Me.button5)
        Me.Controls.Add(Me.label4)
        Me.Controls.Add(Me.checkBox1)
        Me.Controls.Add(Me.button4)
        Me.Controls.Add(Me.button3)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.txtBlock2Value)
        Me.Controls.Add(Me.label2)
        Me.Controls.Add(Me.textBox2)
        Me.Controls.Add(Me.label5)
        Me.Controls.Add(Me.textBox1)
        Me.Controls.Add(Me.label3)
        Me.Controls.Add(Me.txtBlock1Value)
        Me.Controls.Add(Me.label1)
        Me.Name = "Form1"
        Me.Text = "Form1"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Private WithEvents button6 As Button
    Private WithEvents button5 As Button
    Private WithEvents label4 As Label
    Private WithEvents checkBox1 As CheckBox
    Private WithEvents button4 As Button
    Private WithEvents button3 As Button
    Private WithEvents button2 As Button
    Private WithEvents button1 As Button
    Private WithEvents txtBlock2Value As TextBox
    Private WithEvents label2 As Label
    Private WithEvents textBox2 As TextBox
    Private WithEvents label5 As Label
    Private WithEvents textBox1 As TextBox
    Private WithEvents label3 As Label
    Private WithEvents txtBlock1Value As TextBox
    Private WithEvents label1 As Label
End Class
