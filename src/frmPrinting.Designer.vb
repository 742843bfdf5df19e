<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents _Check1_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_1 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_2 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_3 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_4 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_5 As System.Windows.Forms.CheckBox
    Public WithEvents _Check2_6 As System.Windows.Forms.CheckBox
    Public WithEvents _Label3_1 As System.Windows.Forms.Label
    Public WithEvents _Label3_2 As System.Windows.Forms.Label
    Public WithEvents _Label3_3 As System.Windows.Forms.Label
    Public WithEvents _Label3_4 As System.Windows.Forms.Label
    Public WithEvents _Label3_5 As System.Windows.Forms.Label
    Public WithEvents _Label3_6 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents _Check1_0 As System.Windows.Forms.CheckBox
    Public WithEvents _Check1_7 As System.Windows.Forms.CheckBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents _Option1_0 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_1 As System.Windows.Forms.RadioButton
    Public WithEvents _Option1_2 As System.Windows.Forms.RadioButton
    Public WithEvents framePageOptions As System.Windows.Forms.GroupBox
    Public WithEvents _Command1_2 As System.Windows.Forms.Button
    Public WithEvents _Command1_1 As System.Windows.Forms.Button
    Public WithEvents _Command1_0 As System.Windows.Forms.Button
    Public WithEvents lblPrinterName As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor. 
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPrinting))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Frame2 = New System.Windows.Forms.GroupBox()
        Me._Check1_1 = New System.Windows.Forms.CheckBox()
        Me._Check1_2 = New System.Windows.Forms.CheckBox()
        Me._Check1_3 = New System.Windows.Forms.CheckBox()
        Me._Check1_4 = New System.Windows.Forms.CheckBox()
        Me._Check1_5 = New System.Windows.Forms.CheckBox()
        Me._Check1_6 = New System.Windows.Forms.CheckBox()
        Me._Check2_1 = New System.Windows.Forms.CheckBox()
        Me._Check2_2 = New System.Windows.Forms.CheckBox()
        Me._Check2_3 = New System.Windows.Forms.CheckBox()
        Me._Check2_4 = New System.Windows.Forms.CheckBox()
        Me._Check2_5 = New System.Windows.Forms.CheckBox()
        Me._Check2_6 = New System.Windows.Forms.CheckBox()
        Me._Label3_1 = New System.Windows.Forms.Label()
        Me._Label3_2 = New System.Windows.Forms.Label()
        Me._Label3_3 = New System.Windows.Forms.Label()
        Me._Label3_4 = New System.Windows.Forms.Label()
        Me._Label3_5 = New System.Windows.Forms.Label()
        Me._Label3_6 = New System.Windows.Forms.Label()
        Me.Frame1 = New System.Windows.Forms.GroupBox()
        Me._Check1_0 = New System.Windows.Forms.CheckBox()
        Me._Check1_7 = New System.Windows.Forms.CheckBox()
        Me.framePageOptions = New System.Windows.Forms.GroupBox()
        Me._Option1_0 = New System.Windows.Forms.RadioButton()
        Me._Option1_1 = New System.Windows.Forms.RadioButton()
        Me._Option1_2 = New System.Windows.Forms.RadioButton()
        Me._Command1_2 = New System.Windows.Forms.Button()
        Me._Command1_1 = New System.Windows.Forms.Button()
        Me._Command1_0 = New System.Windows.Forms.Button()
        Me.lblPrinterName = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Check1 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.Check2 = New Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray(Me.components)
        Me.Command1 = New Microsoft.VisualBasic.Compatibility.VB6.ButtonArray(Me.components)
        Me.Label3 = New Microsoft.VisualBasic.Compatibility.VB6.LabelArray(Me.components)
        Me.Option1 = New Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray(Me.components)
        Me.Frame2.SuspendLayout()
        Me.Frame1.SuspendLayout()
        Me.framePageOptions.SuspendLayout()
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Check2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me._Check1_1)
        Me.Frame2.Controls.Add(Me._Check1_2)
        Me.Frame2.Controls.Add(Me._Check1_3)
        Me.Frame2.Controls.Add(Me._Check1_4)
        Me.Frame2.Controls.Add(Me._Check1_5)
        Me.Frame2.Controls.Add(Me._Check1_6)
        Me.Frame2.Controls.Add(Me._Check2_1)
        Me.Frame2.Controls.Add(Me._Check2_2)
        Me.Frame2.Controls.Add(Me._Check2_3)
        Me.Frame2.Controls.Add(Me._Check2_4)
        Me.Frame2.Controls.Add(Me._Check2_5)
        Me.Frame2.Controls.Add(Me._Check2_6)
        Me.Frame2.Controls.Add(Me._Label3_1)
        Me.Frame2.Controls.Add(Me._Label3_2)
        Me.Frame2.Controls.Add(Me._Label3_3)
        Me.Frame2.Controls.Add(Me._Label3_4)
        Me.Frame2.Controls.Add(Me._Label3_5)
        Me.Frame2.Controls.Add(Me._Label3_6)
        Me.Frame2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame2.Location = New System.Drawing.Point(8, 28)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(457, 189)
        Me.Frame2.TabIndex = 13
        Me.Frame2.TabStop = False
        Me.Frame2.Text = "Reports for Individual Children"
        '
        '_Check1_1
        '
        Me._Check1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_1, CType(1, Short))
        Me._Check1_1.Location = New System.Drawing.Point(196, 24)
        Me._Check1_1.Name = "_Check1_1"
        Me._Check1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_1.Size = New System.Drawing.Size(100, 17)
        Me._Check1_1.TabIndex = 25
        Me._Check1_1.Text = "Calendar"
        Me._Check1_1.UseVisualStyleBackColor = False
        Me._Check1_1.Visible = False
        '
        '_Check1_2
        '
        Me._Check1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_2, CType(2, Short))
        Me._Check1_2.Location = New System.Drawing.Point(196, 52)
        Me._Check1_2.Name = "_Check1_2"
        Me._Check1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_2.Size = New System.Drawing.Size(100, 17)
        Me._Check1_2.TabIndex = 24
        Me._Check1_2.Text = "Calendar"
        Me._Check1_2.UseVisualStyleBackColor = False
        Me._Check1_2.Visible = False
        '
        '_Check1_3
        '
        Me._Check1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_3, CType(3, Short))
        Me._Check1_3.Location = New System.Drawing.Point(196, 80)
        Me._Check1_3.Name = "_Check1_3"
        Me._Check1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_3.Size = New System.Drawing.Size(100, 17)
        Me._Check1_3.TabIndex = 23
        Me._Check1_3.Text = "Calendar"
        Me._Check1_3.UseVisualStyleBackColor = False
        Me._Check1_3.Visible = False
        '
        '_Check1_4
        '
        Me._Check1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_4, CType(4, Short))
        Me._Check1_4.Location = New System.Drawing.Point(196, 108)
        Me._Check1_4.Name = "_Check1_4"
        Me._Check1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_4.Size = New System.Drawing.Size(100, 17)
        Me._Check1_4.TabIndex = 22
        Me._Check1_4.Text = "Calendar"
        Me._Check1_4.UseVisualStyleBackColor = False
        Me._Check1_4.Visible = False
        '
        '_Check1_5
        '
        Me._Check1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_5, CType(5, Short))
        Me._Check1_5.Location = New System.Drawing.Point(196, 136)
        Me._Check1_5.Name = "_Check1_5"
        Me._Check1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_5.Size = New System.Drawing.Size(100, 17)
        Me._Check1_5.TabIndex = 21
        Me._Check1_5.Text = "Calendar"
        Me._Check1_5.UseVisualStyleBackColor = False
        Me._Check1_5.Visible = False
        '
        '_Check1_6
        '
        Me._Check1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_6, CType(6, Short))
        Me._Check1_6.Location = New System.Drawing.Point(196, 164)
        Me._Check1_6.Name = "_Check1_6"
        Me._Check1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_6.Size = New System.Drawing.Size(100, 17)
        Me._Check1_6.TabIndex = 20
        Me._Check1_6.Text = "Calendar"
        Me._Check1_6.UseVisualStyleBackColor = False
        Me._Check1_6.Visible = False
        '
        '_Check2_1
        '
        Me._Check2_1.BackColor = System.Drawing.SystemColors.Control
        Me._Check2_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check2_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.SetIndex(Me._Check2_1, CType(1, Short))
        Me._Check2_1.Location = New System.Drawing.Point(304, 24)
        Me._Check2_1.Name = "_Check2_1"
        Me._Check2_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_1.Size = New System.Drawing.Size(137, 20)
        Me._Check2_1.TabIndex = 19
        Me._Check2_1.Text = "Exchange Notes"
        Me._Check2_1.UseVisualStyleBackColor = False
        Me._Check2_1.Visible = False
        '
        '_Check2_2
        '
        Me._Check2_2.BackColor = System.Drawing.SystemColors.Control
        Me._Check2_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check2_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.SetIndex(Me._Check2_2, CType(2, Short))
        Me._Check2_2.Location = New System.Drawing.Point(304, 52)
        Me._Check2_2.Name = "_Check2_2"
        Me._Check2_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_2.Size = New System.Drawing.Size(137, 20)
        Me._Check2_2.TabIndex = 18
        Me._Check2_2.Text = "Exchange Notes"
        Me._Check2_2.UseVisualStyleBackColor = False
        Me._Check2_2.Visible = False
        '
        '_Check2_3
        '
        Me._Check2_3.BackColor = System.Drawing.SystemColors.Control
        Me._Check2_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check2_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.SetIndex(Me._Check2_3, CType(3, Short))
        Me._Check2_3.Location = New System.Drawing.Point(304, 80)
        Me._Check2_3.Name = "_Check2_3"
        Me._Check2_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_3.Size = New System.Drawing.Size(137, 20)
        Me._Check2_3.TabIndex = 17
        Me._Check2_3.Text = "Exchange Notes"
        Me._Check2_3.UseVisualStyleBackColor = False
        Me._Check2_3.Visible = False
        '
        '_Check2_4
        '
        Me._Check2_4.BackColor = System.Drawing.SystemColors.Control
        Me._Check2_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check2_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.SetIndex(Me._Check2_4, CType(4, Short))
        Me._Check2_4.Location = New System.Drawing.Point(304, 108)
        Me._Check2_4.Name = "_Check2_4"
        Me._Check2_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_4.Size = New System.Drawing.Size(137, 20)
        Me._Check2_4.TabIndex = 16
        Me._Check2_4.Text = "Exchange Notes"
        Me._Check2_4.UseVisualStyleBackColor = False
        Me._Check2_4.Visible = False
        '
        '_Check2_5
        '
        Me._Check2_5.BackColor = System.Drawing.SystemColors.Control
        Me._Check2_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check2_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.SetIndex(Me._Check2_5, CType(5, Short))
        Me._Check2_5.Location = New System.Drawing.Point(304, 136)
        Me._Check2_5.Name = "_Check2_5"
        Me._Check2_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_5.Size = New System.Drawing.Size(137, 20)
        Me._Check2_5.TabIndex = 15
        Me._Check2_5.Text = "Exchange Notes"
        Me._Check2_5.UseVisualStyleBackColor = False
        Me._Check2_5.Visible = False
        '
        '_Check2_6
        '
        Me._Check2_6.BackColor = System.Drawing.SystemColors.Control
        Me._Check2_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check2_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check2_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check2.SetIndex(Me._Check2_6, CType(6, Short))
        Me._Check2_6.Location = New System.Drawing.Point(304, 164)
        Me._Check2_6.Name = "_Check2_6"
        Me._Check2_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check2_6.Size = New System.Drawing.Size(137, 20)
        Me._Check2_6.TabIndex = 14
        Me._Check2_6.Text = "Exchange Notes"
        Me._Check2_6.UseVisualStyleBackColor = False
        Me._Check2_6.Visible = False
        '
        '_Label3_1
        '
        Me._Label3_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_1, CType(1, Short))
        Me._Label3_1.Location = New System.Drawing.Point(12, 24)
        Me._Label3_1.Name = "_Label3_1"
        Me._Label3_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_1.Size = New System.Drawing.Size(167, 17)
        Me._Label3_1.TabIndex = 31
        Me._Label3_1.Text = "Label3"
        Me._Label3_1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_1.Visible = False
        '
        '_Label3_2
        '
        Me._Label3_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_2, CType(2, Short))
        Me._Label3_2.Location = New System.Drawing.Point(12, 52)
        Me._Label3_2.Name = "_Label3_2"
        Me._Label3_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_2.Size = New System.Drawing.Size(167, 17)
        Me._Label3_2.TabIndex = 30
        Me._Label3_2.Text = "Label3"
        Me._Label3_2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_2.Visible = False
        '
        '_Label3_3
        '
        Me._Label3_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_3, CType(3, Short))
        Me._Label3_3.Location = New System.Drawing.Point(12, 80)
        Me._Label3_3.Name = "_Label3_3"
        Me._Label3_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_3.Size = New System.Drawing.Size(167, 17)
        Me._Label3_3.TabIndex = 29
        Me._Label3_3.Text = "Label3"
        Me._Label3_3.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_3.Visible = False
        '
        '_Label3_4
        '
        Me._Label3_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_4, CType(4, Short))
        Me._Label3_4.Location = New System.Drawing.Point(12, 108)
        Me._Label3_4.Name = "_Label3_4"
        Me._Label3_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_4.Size = New System.Drawing.Size(167, 17)
        Me._Label3_4.TabIndex = 28
        Me._Label3_4.Text = "Label3"
        Me._Label3_4.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_4.Visible = False
        '
        '_Label3_5
        '
        Me._Label3_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_5.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_5, CType(5, Short))
        Me._Label3_5.Location = New System.Drawing.Point(12, 136)
        Me._Label3_5.Name = "_Label3_5"
        Me._Label3_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_5.Size = New System.Drawing.Size(167, 17)
        Me._Label3_5.TabIndex = 27
        Me._Label3_5.Text = "Label3"
        Me._Label3_5.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_5.Visible = False
        '
        '_Label3_6
        '
        Me._Label3_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label3_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label3_6.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label3_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.SetIndex(Me._Label3_6, CType(6, Short))
        Me._Label3_6.Location = New System.Drawing.Point(12, 164)
        Me._Label3_6.Name = "_Label3_6"
        Me._Label3_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label3_6.Size = New System.Drawing.Size(167, 17)
        Me._Label3_6.TabIndex = 26
        Me._Label3_6.Text = "Label3"
        Me._Label3_6.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me._Label3_6.Visible = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me._Check1_0)
        Me.Frame1.Controls.Add(Me._Check1_7)
        Me.Frame1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Frame1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Frame1.Location = New System.Drawing.Point(8, 220)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.Padding = New System.Windows.Forms.Padding(0)
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(229, 69)
        Me.Frame1.TabIndex = 10
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "Reports for All Children"
        '
        '_Check1_0
        '
        Me._Check1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_0, CType(0, Short))
        Me._Check1_0.Location = New System.Drawing.Point(48, 16)
        Me._Check1_0.Name = "_Check1_0"
        Me._Check1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_0.Size = New System.Drawing.Size(134, 25)
        Me._Check1_0.TabIndex = 12
        Me._Check1_0.Text = "Cover Sheet"
        Me._Check1_0.UseVisualStyleBackColor = False
        Me._Check1_0.Visible = False
        '
        '_Check1_7
        '
        Me._Check1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Check1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Check1_7.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Check1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Check1.SetIndex(Me._Check1_7, CType(7, Short))
        Me._Check1_7.Location = New System.Drawing.Point(48, 40)
        Me._Check1_7.Name = "_Check1_7"
        Me._Check1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Check1_7.Size = New System.Drawing.Size(134, 25)
        Me._Check1_7.TabIndex = 11
        Me._Check1_7.Text = "Holiday Sheet"
        Me._Check1_7.UseVisualStyleBackColor = False
        Me._Check1_7.Visible = False
        '
        'framePageOptions
        '
        Me.framePageOptions.BackColor = System.Drawing.SystemColors.Control
        Me.framePageOptions.Controls.Add(Me._Option1_0)
        Me.framePageOptions.Controls.Add(Me._Option1_1)
        Me.framePageOptions.Controls.Add(Me._Option1_2)
        Me.framePageOptions.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.framePageOptions.ForeColor = System.Drawing.SystemColors.ControlText
        Me.framePageOptions.Location = New System.Drawing.Point(12, 352)
        Me.framePageOptions.Name = "framePageOptions"
        Me.framePageOptions.Padding = New System.Windows.Forms.Padding(0)
        Me.framePageOptions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.framePageOptions.Size = New System.Drawing.Size(169, 81)
        Me.framePageOptions.TabIndex = 7
        Me.framePageOptions.TabStop = False
        Me.framePageOptions.Text = "Page Print Options"
        '
        '_Option1_0
        '
        Me._Option1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_0, CType(0, Short))
        Me._Option1_0.Location = New System.Drawing.Point(16, 20)
        Me._Option1_0.Name = "_Option1_0"
        Me._Option1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_0.Size = New System.Drawing.Size(152, 17)
        Me._Option1_0.TabIndex = 2
        Me._Option1_0.TabStop = True
        Me._Option1_0.Text = "Print one month per page"
        Me._Option1_0.UseVisualStyleBackColor = False
        '
        '_Option1_1
        '
        Me._Option1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_1, CType(1, Short))
        Me._Option1_1.Location = New System.Drawing.Point(16, 40)
        Me._Option1_1.Name = "_Option1_1"
        Me._Option1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_1.Size = New System.Drawing.Size(152, 17)
        Me._Option1_1.TabIndex = 3
        Me._Option1_1.TabStop = True
        Me._Option1_1.Text = "Print one quarter per page"
        Me._Option1_1.UseVisualStyleBackColor = False
        '
        '_Option1_2
        '
        Me._Option1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Option1_2.Checked = True
        Me._Option1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Option1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Option1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Option1.SetIndex(Me._Option1_2, CType(2, Short))
        Me._Option1_2.Location = New System.Drawing.Point(16, 60)
        Me._Option1_2.Name = "_Option1_2"
        Me._Option1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Option1_2.Size = New System.Drawing.Size(152, 17)
        Me._Option1_2.TabIndex = 4
        Me._Option1_2.TabStop = True
        Me._Option1_2.Text = "Print one year per page"
        Me._Option1_2.UseVisualStyleBackColor = False
        '
        '_Command1_2
        '
        Me._Command1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_2, CType(2, Short))
        Me._Command1_2.Location = New System.Drawing.Point(12, 291)
        Me._Command1_2.Name = "_Command1_2"
        Me._Command1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_2.Size = New System.Drawing.Size(137, 25)
        Me._Command1_2.TabIndex = 0
        Me._Command1_2.Text = "Print Blank Schedule"
        Me._Command1_2.UseVisualStyleBackColor = False
        '
        '_Command1_1
        '
        Me._Command1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_1, CType(1, Short))
        Me._Command1_1.Location = New System.Drawing.Point(244, 291)
        Me._Command1_1.Name = "_Command1_1"
        Me._Command1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_1.Size = New System.Drawing.Size(73, 25)
        Me._Command1_1.TabIndex = 5
        Me._Command1_1.Text = "Cancel"
        Me._Command1_1.UseVisualStyleBackColor = False
        '
        '_Command1_0
        '
        Me._Command1_0.BackColor = System.Drawing.SystemColors.Control
        Me._Command1_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._Command1_0.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Command1_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.SetIndex(Me._Command1_0, CType(0, Short))
        Me._Command1_0.Location = New System.Drawing.Point(164, 291)
        Me._Command1_0.Name = "_Command1_0"
        Me._Command1_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Command1_0.Size = New System.Drawing.Size(73, 25)
        Me._Command1_0.TabIndex = 1
        Me._Command1_0.Text = "Print"
        Me._Command1_0.UseVisualStyleBackColor = False
        '
        'lblPrinterName
        '
        Me.lblPrinterName.BackColor = System.Drawing.SystemColors.Control
        Me.lblPrinterName.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPrinterName.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPrinterName.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPrinterName.Location = New System.Drawing.Point(116, 331)
        Me.lblPrinterName.Name = "lblPrinterName"
        Me.lblPrinterName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPrinterName.Size = New System.Drawing.Size(209, 17)
        Me.lblPrinterName.TabIndex = 9
        Me.lblPrinterName.Text = "Not specified"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(4, 331)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 8
        Me.Label2.Text = "Current Printer:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(8, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(273, 17)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Select the children forms to print"
        '
        'Check1
        '
        '
        'Check2
        '
        '
        'Command1
        '
        '
        'Label3
        '
        '
        'Option1
        '
        '
        'frmPrinting
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ControlBox = False
        Me.Controls.Add(Me.Frame2)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.framePageOptions)
        Me.Controls.Add(Me._Command1_2)
        Me.Controls.Add(Me._Command1_1)
        Me.Controls.Add(Me._Command1_0)
        Me.Controls.Add(Me.lblPrinterName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPrinting"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alvotra Parenting Time Calculator® - Printing"
        Me.ClientSize = New System.Drawing.Size(475, 440)
        Me.Frame2.ResumeLayout(False)
        Me.Frame1.ResumeLayout(False)
        Me.framePageOptions.ResumeLayout(False)
        CType(Me.Check1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Check2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Command1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Label3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Option1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents Check1 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Check2 As Microsoft.VisualBasic.Compatibility.VB6.CheckBoxArray
    Public WithEvents Command1 As Microsoft.VisualBasic.Compatibility.VB6.ButtonArray
    Public WithEvents Label3 As Microsoft.VisualBasic.Compatibility.VB6.LabelArray
    Public WithEvents Option1 As Microsoft.VisualBasic.Compatibility.VB6.RadioButtonArray
End Class
