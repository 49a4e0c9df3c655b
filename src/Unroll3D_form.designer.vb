<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Unroll3D_form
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
        Me.Label_angstep = New System.Windows.Forms.Label()
        Me.NumericUpDown_angstep = New System.Windows.Forms.NumericUpDown()
        Me.NumericUpDown_axialstepover = New System.Windows.Forms.NumericUpDown()
        Me.Label_axialstepover = New System.Windows.Forms.Label()
        Me.NumericUpDown_radius = New System.Windows.Forms.NumericUpDown()
        Me.Label_stockradius = New System.Windows.Forms.Label()
        Me.NumericUpDown_zmin = New System.Windows.Forms.NumericUpDown()
        Me.Label_zmin = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown_ymax = New System.Windows.Forms.NumericUpDown()
        Me.Label_ymax = New System.Windows.Forms.Label()
        Me.NumericUpDown_Ymin = New System.Windows.Forms.NumericUpDown()
        Me.Label_ymin = New System.Windows.Forms.Label()
        Me.CheckBox_drawpoly = New System.Windows.Forms.CheckBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label_resultX = New System.Windows.Forms.Label()
        Me.label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_nbtriangles = New System.Windows.Forms.Label()
        Me.Label_help = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Button_run = New System.Windows.Forms.Button()
        Me.Button_cancel = New System.Windows.Forms.Button()
        Me.Button_abort = New System.Windows.Forms.Button()
        Me.Label_version_number = New System.Windows.Forms.Label()
        CType(Me.NumericUpDown_angstep, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_axialstepover, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_radius, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_zmin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown_ymax, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown_Ymin, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_angstep
        '
        Me.Label_angstep.Location = New System.Drawing.Point(5, 22)
        Me.Label_angstep.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_angstep.Name = "Label_angstep"
        Me.Label_angstep.Size = New System.Drawing.Size(133, 25)
        Me.Label_angstep.TabIndex = 1
        Me.Label_angstep.Text = "Angular steps"
        Me.Label_angstep.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown_angstep
        '
        Me.NumericUpDown_angstep.Location = New System.Drawing.Point(147, 22)
        Me.NumericUpDown_angstep.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown_angstep.Maximum = New Decimal(New Integer() {3600, 0, 0, 0})
        Me.NumericUpDown_angstep.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumericUpDown_angstep.Name = "NumericUpDown_angstep"
        Me.NumericUpDown_angstep.Size = New System.Drawing.Size(127, 22)
        Me.NumericUpDown_angstep.TabIndex = 1
        Me.NumericUpDown_angstep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_angstep.Value = New Decimal(New Integer() {30, 0, 0, 0})
        '
        'NumericUpDown_axialstepover
        '
        Me.NumericUpDown_axialstepover.DecimalPlaces = 3
        Me.NumericUpDown_axialstepover.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_axialstepover.Location = New System.Drawing.Point(147, 54)
        Me.NumericUpDown_axialstepover.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown_axialstepover.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown_axialstepover.Name = "NumericUpDown_axialstepover"
        Me.NumericUpDown_axialstepover.Size = New System.Drawing.Size(127, 22)
        Me.NumericUpDown_axialstepover.TabIndex = 2
        Me.NumericUpDown_axialstepover.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_axialstepover.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label_axialstepover
        '
        Me.Label_axialstepover.Location = New System.Drawing.Point(5, 54)
        Me.Label_axialstepover.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_axialstepover.Name = "Label_axialstepover"
        Me.Label_axialstepover.Size = New System.Drawing.Size(133, 25)
        Me.Label_axialstepover.TabIndex = 3
        Me.Label_axialstepover.Text = "Axial stepover"
        Me.Label_axialstepover.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown_radius
        '
        Me.NumericUpDown_radius.DecimalPlaces = 3
        Me.NumericUpDown_radius.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_radius.Location = New System.Drawing.Point(147, 86)
        Me.NumericUpDown_radius.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown_radius.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_radius.Minimum = New Decimal(New Integer() {1, 0, 0, 262144})
        Me.NumericUpDown_radius.Name = "NumericUpDown_radius"
        Me.NumericUpDown_radius.Size = New System.Drawing.Size(127, 22)
        Me.NumericUpDown_radius.TabIndex = 3
        Me.NumericUpDown_radius.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.NumericUpDown_radius.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label_stockradius
        '
        Me.Label_stockradius.Location = New System.Drawing.Point(5, 86)
        Me.Label_stockradius.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_stockradius.Name = "Label_stockradius"
        Me.Label_stockradius.Size = New System.Drawing.Size(133, 25)
        Me.Label_stockradius.TabIndex = 6
        Me.Label_stockradius.Text = "Stock radius"
        Me.Label_stockradius.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown_zmin
        '
        Me.NumericUpDown_zmin.DecimalPlaces = 3
        Me.NumericUpDown_zmin.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_zmin.Location = New System.Drawing.Point(147, 118)
        Me.NumericUpDown_zmin.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown_zmin.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_zmin.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_zmin.Name = "NumericUpDown_zmin"
        Me.NumericUpDown_zmin.Size = New System.Drawing.Size(127, 22)
        Me.NumericUpDown_zmin.TabIndex = 4
        Me.NumericUpDown_zmin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_zmin
        '
        Me.Label_zmin.Location = New System.Drawing.Point(5, 118)
        Me.Label_zmin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_zmin.Name = "Label_zmin"
        Me.Label_zmin.Size = New System.Drawing.Size(133, 25)
        Me.Label_zmin.TabIndex = 8
        Me.Label_zmin.Text = "Z min"
        Me.Label_zmin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_zmin)
        Me.GroupBox1.Controls.Add(Me.Label_angstep)
        Me.GroupBox1.Controls.Add(Me.Label_zmin)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_angstep)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_radius)
        Me.GroupBox1.Controls.Add(Me.Label_axialstepover)
        Me.GroupBox1.Controls.Add(Me.Label_stockradius)
        Me.GroupBox1.Controls.Add(Me.NumericUpDown_axialstepover)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 15)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(293, 162)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Unroll"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_ymax)
        Me.GroupBox2.Controls.Add(Me.Label_ymax)
        Me.GroupBox2.Controls.Add(Me.NumericUpDown_Ymin)
        Me.GroupBox2.Controls.Add(Me.Label_ymin)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 185)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox2.Size = New System.Drawing.Size(293, 97)
        Me.GroupBox2.TabIndex = 11
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Boundaries"
        '
        'NumericUpDown_ymax
        '
        Me.NumericUpDown_ymax.DecimalPlaces = 3
        Me.NumericUpDown_ymax.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_ymax.Location = New System.Drawing.Point(147, 58)
        Me.NumericUpDown_ymax.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown_ymax.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_ymax.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_ymax.Name = "NumericUpDown_ymax"
        Me.NumericUpDown_ymax.Size = New System.Drawing.Size(127, 22)
        Me.NumericUpDown_ymax.TabIndex = 6
        Me.NumericUpDown_ymax.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_ymax
        '
        Me.Label_ymax.Location = New System.Drawing.Point(67, 62)
        Me.Label_ymax.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_ymax.Name = "Label_ymax"
        Me.Label_ymax.Size = New System.Drawing.Size(72, 21)
        Me.Label_ymax.TabIndex = 12
        Me.Label_ymax.Text = "Y max"
        Me.Label_ymax.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown_Ymin
        '
        Me.NumericUpDown_Ymin.DecimalPlaces = 3
        Me.NumericUpDown_Ymin.Increment = New Decimal(New Integer() {1, 0, 0, 196608})
        Me.NumericUpDown_Ymin.Location = New System.Drawing.Point(147, 23)
        Me.NumericUpDown_Ymin.Margin = New System.Windows.Forms.Padding(4)
        Me.NumericUpDown_Ymin.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_Ymin.Minimum = New Decimal(New Integer() {1000, 0, 0, -2147483648})
        Me.NumericUpDown_Ymin.Name = "NumericUpDown_Ymin"
        Me.NumericUpDown_Ymin.Size = New System.Drawing.Size(127, 22)
        Me.NumericUpDown_Ymin.TabIndex = 5
        Me.NumericUpDown_Ymin.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label_ymin
        '
        Me.Label_ymin.Location = New System.Drawing.Point(67, 27)
        Me.Label_ymin.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_ymin.Name = "Label_ymin"
        Me.Label_ymin.Size = New System.Drawing.Size(72, 21)
        Me.Label_ymin.TabIndex = 10
        Me.Label_ymin.Text = "Y min"
        Me.Label_ymin.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CheckBox_drawpoly
        '
        Me.CheckBox_drawpoly.AutoSize = True
        Me.CheckBox_drawpoly.Location = New System.Drawing.Point(37, 412)
        Me.CheckBox_drawpoly.Margin = New System.Windows.Forms.Padding(4)
        Me.CheckBox_drawpoly.Name = "CheckBox_drawpoly"
        Me.CheckBox_drawpoly.Size = New System.Drawing.Size(111, 21)
        Me.CheckBox_drawpoly.TabIndex = 12
        Me.CheckBox_drawpoly.TabStop = False
        Me.CheckBox_drawpoly.Text = "Add polylines"
        Me.CheckBox_drawpoly.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label_resultX)
        Me.GroupBox3.Controls.Add(Me.label2)
        Me.GroupBox3.Controls.Add(Me.Label1)
        Me.GroupBox3.Controls.Add(Me.Label_nbtriangles)
        Me.GroupBox3.Location = New System.Drawing.Point(16, 289)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox3.Size = New System.Drawing.Size(293, 105)
        Me.GroupBox3.TabIndex = 13
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Infos"
        '
        'Label_resultX
        '
        Me.Label_resultX.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_resultX.Location = New System.Drawing.Point(183, 20)
        Me.Label_resultX.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_resultX.Name = "Label_resultX"
        Me.Label_resultX.Size = New System.Drawing.Size(96, 25)
        Me.Label_resultX.TabIndex = 3
        Me.Label_resultX.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'label2
        '
        Me.label2.Location = New System.Drawing.Point(8, 58)
        Me.label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.label2.Name = "label2"
        Me.label2.Size = New System.Drawing.Size(167, 25)
        Me.label2.TabIndex = 14
        Me.label2.Text = "Number of triangles"
        Me.label2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 20)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(167, 25)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Resulting X stepover"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_nbtriangles
        '
        Me.Label_nbtriangles.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_nbtriangles.Location = New System.Drawing.Point(183, 58)
        Me.Label_nbtriangles.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_nbtriangles.Name = "Label_nbtriangles"
        Me.Label_nbtriangles.Size = New System.Drawing.Size(96, 25)
        Me.Label_nbtriangles.TabIndex = 15
        Me.Label_nbtriangles.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label_help
        '
        Me.Label_help.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Label_help.Location = New System.Drawing.Point(328, 27)
        Me.Label_help.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label_help.Name = "Label_help"
        Me.Label_help.Size = New System.Drawing.Size(271, 76)
        Me.Label_help.TabIndex = 14
        Me.Label_help.Text = "The model to unroll must have his rotation axis aligned on the Y axis of the CamB" & _
            "am universe."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = Global.Unroll.My.Resources.Resources.axis
        Me.PictureBox1.Location = New System.Drawing.Point(328, 112)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(271, 321)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'Button_run
        '
        Me.Button_run.Location = New System.Drawing.Point(499, 454)
        Me.Button_run.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_run.Name = "Button_run"
        Me.Button_run.Size = New System.Drawing.Size(100, 28)
        Me.Button_run.TabIndex = 17
        Me.Button_run.Text = "Run"
        Me.Button_run.UseVisualStyleBackColor = True
        '
        'Button_cancel
        '
        Me.Button_cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_cancel.Location = New System.Drawing.Point(391, 454)
        Me.Button_cancel.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_cancel.Name = "Button_cancel"
        Me.Button_cancel.Size = New System.Drawing.Size(100, 28)
        Me.Button_cancel.TabIndex = 18
        Me.Button_cancel.Text = "Cancel"
        Me.Button_cancel.UseVisualStyleBackColor = True
        '
        'Button_abort
        '
        Me.Button_abort.Location = New System.Drawing.Point(283, 454)
        Me.Button_abort.Margin = New System.Windows.Forms.Padding(4)
        Me.Button_abort.Name = "Button_abort"
        Me.Button_abort.Size = New System.Drawing.Size(100, 28)
        Me.Button_abort.TabIndex = 19
        Me.Button_abort.Text = "Abort"
        Me.Button_abort.UseVisualStyleBackColor = True
        '
        'Label_version_number
        '
        Me.Label_version_number.AutoSize = True
        Me.Label_version_number.Location = New System.Drawing.Point(16, 464)
        Me.Label_version_number.Name = "Label_version_number"
        Me.Label_version_number.Size = New System.Drawing.Size(0, 17)
        Me.Label_version_number.TabIndex = 20
        '
        'Unroll3D_form
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(617, 512)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label_version_number)
        Me.Controls.Add(Me.Button_abort)
        Me.Controls.Add(Me.Button_cancel)
        Me.Controls.Add(Me.Button_run)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Label_help)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.CheckBox_drawpoly)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "Unroll3D_form"
        Me.Text = "UnRoll"
        CType(Me.NumericUpDown_angstep, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_axialstepover, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_radius, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_zmin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.NumericUpDown_ymax, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown_Ymin, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_angstep As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_angstep As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumericUpDown_axialstepover As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_axialstepover As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_radius As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_stockradius As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_zmin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_zmin As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents NumericUpDown_ymax As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_ymax As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_Ymin As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_ymin As System.Windows.Forms.Label
    Friend WithEvents CheckBox_drawpoly As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label_resultX As System.Windows.Forms.Label
    Friend WithEvents label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label_nbtriangles As System.Windows.Forms.Label
    Friend WithEvents Label_help As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Button_run As System.Windows.Forms.Button
    Friend WithEvents Button_cancel As System.Windows.Forms.Button
    Friend WithEvents Button_abort As System.Windows.Forms.Button
    Friend WithEvents Label_version_number As System.Windows.Forms.Label
End Class
