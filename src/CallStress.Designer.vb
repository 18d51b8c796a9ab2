<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CallStress
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnCallStress = New System.Windows.Forms.Button
        Me.lstWaitTime = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtCalls = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.rdbSynchronous = New System.Windows.Forms.RadioButton
        Me.rdbAsync = New System.Windows.Forms.RadioButton
        Me.btnCalc = New System.Windows.Forms.Button
        Me.lbWaitingTime = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'btnCallStress
        '
        Me.btnCallStress.Location = New System.Drawing.Point(62, 175)
        Me.btnCallStress.Name = "btnCallStress"
        Me.btnCallStress.Size = New System.Drawing.Size(75, 23)
        Me.btnCallStress.TabIndex = 0
        Me.btnCallStress.Text = "Call Stress"
        Me.btnCallStress.UseVisualStyleBackColor = True
        '
        'lstWaitTime
        '
        Me.lstWaitTime.DisplayMember = "1"
        Me.lstWaitTime.FormattingEnabled = True
        Me.lstWaitTime.Items.AddRange(New Object() {"1", "2", "3", "4", "5"})
        Me.lstWaitTime.Location = New System.Drawing.Point(95, 23)
        Me.lstWaitTime.Name = "lstWaitTime"
        Me.lstWaitTime.Size = New System.Drawing.Size(29, 69)
        Me.lstWaitTime.TabIndex = 1
        Me.lstWaitTime.ValueMember = "1"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(31, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(58, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Wait Time:"
        '
        'txtCalls
        '
        Me.txtCalls.Location = New System.Drawing.Point(95, 99)
        Me.txtCalls.Name = "txtCalls"
        Me.txtCalls.Size = New System.Drawing.Size(29, 20)
        Me.txtCalls.TabIndex = 3
        Me.txtCalls.Text = "50"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 99)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Calls:"
        '
        'rdbSynchronous
        '
        Me.rdbSynchronous.AutoSize = True
        Me.rdbSynchronous.Checked = True
        Me.rdbSynchronous.Location = New System.Drawing.Point(95, 126)
        Me.rdbSynchronous.Name = "rdbSynchronous"
        Me.rdbSynchronous.Size = New System.Drawing.Size(115, 17)
        Me.rdbSynchronous.TabIndex = 7
        Me.rdbSynchronous.TabStop = True
        Me.rdbSynchronous.Text = "Synchronous Page"
        Me.rdbSynchronous.UseVisualStyleBackColor = True
        '
        'rdbAsync
        '
        Me.rdbAsync.AutoSize = True
        Me.rdbAsync.Location = New System.Drawing.Point(95, 149)
        Me.rdbAsync.Name = "rdbAsync"
        Me.rdbAsync.Size = New System.Drawing.Size(120, 17)
        Me.rdbAsync.TabIndex = 8
        Me.rdbAsync.Text = "Asyncrhonous Page"
        Me.rdbAsync.UseVisualStyleBackColor = True
        '
        'btnCalc
        '
        Me.btnCalc.Location = New System.Drawing.Point(12, 212)
        Me.btnCalc.Name = "btnCalc"
        Me.btnCalc.Size = New System.Drawing.Size(75, 23)
        Me.btnCalc.TabIndex = 9
        Me.btnCalc.Text = "Calc Time"
        Me.btnCalc.UseVisualStyleBackColor = True
        Me.btnCalc.Visible = False
        '
        'lbWaitingTime
        '
        Me.lbWaitingTime.AutoSize = True
        Me.lbWaitingTime.Location = New System.Drawing.Point(98, 215)
        Me.lbWaitingTime.Name = "lbWaitingTime"
        Me.lbWaitingTime.Size = New System.Drawing.Size(19, 13)
        Me.lbWaitingTime.TabIndex = 10
        Me.lbWaitingTime.Text = "    "
        '
        'CallStress
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(460, 266)
        Me.Controls.Add(Me.lbWaitingTime)
        Me.Controls.Add(Me.btnCalc)
        Me.Controls.Add(Me.rdbAsync)
        Me.Controls.Add(Me.rdbSynchronous)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCalls)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstWaitTime)
        Me.Controls.Add(Me.btnCallStress)
        Me.Name = "CallStress"
        Me.Text = "CallStress"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btnCallStress As System.Windows.Forms.Button
    Friend WithEvents lstWaitTime As System.Windows.Forms.ListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCalls As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents rdbSynchronous As System.Windows.Forms.RadioButton
    Friend WithEvents rdbAsync As System.Windows.Forms.RadioButton
    Friend WithEvents btnCalc As System.Windows.Forms.Button
    Friend WithEvents lbWaitingTime As System.Windows.Forms.Label

End Class
