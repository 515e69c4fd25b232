Option Strict Off
Option Explicit On
Partial Class FormSetting
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(FormSetting))
        Me.Label1 = New System.Windows.Forms.Label
        Me.FontDialog1 = New System.Windows.Forms.FontDialog
        Me.BtnCancel = New System.Windows.Forms.Button
        Me.BtnOK = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnTSet = New System.Windows.Forms.Button
        Me.BtnQSet = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.TimeOutNum = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TimeOutCheck = New System.Windows.Forms.CheckBox
        Me.CheckBoxSound = New System.Windows.Forms.CheckBox
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.TimeOutNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label1.Font = New System.Drawing.Font("MS UI Gothic", 36.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(24, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(440, 48)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "アプリケーションの設定"
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowEffects = False
        '
        'BtnCancel
        '
        Me.BtnCancel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnCancel.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnCancel.Location = New System.Drawing.Point(360, 304)
        Me.BtnCancel.Name = "BtnCancel"
        Me.BtnCancel.Size = New System.Drawing.Size(96, 24)
        Me.BtnCancel.TabIndex = 6
        Me.BtnCancel.Text = "キャンセル"
        '
        'BtnOK
        '
        Me.BtnOK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnOK.Font = New System.Drawing.Font("MS UI Gothic", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnOK.Location = New System.Drawing.Point(256, 304)
        Me.BtnOK.Name = "BtnOK"
        Me.BtnOK.Size = New System.Drawing.Size(96, 24)
        Me.BtnOK.TabIndex = 7
        Me.BtnOK.Text = "OK"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.AddRange(New System.Windows.Forms.Control() {Me.BtnTSet, Me.BtnQSet, Me.Label3, Me.ComboBox1, Me.Label2})
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Location = New System.Drawing.Point(8, 56)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(456, 112)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'BtnTSet
        '
        Me.BtnTSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnTSet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnTSet.Location = New System.Drawing.Point(224, 72)
        Me.BtnTSet.Name = "BtnTSet"
        Me.BtnTSet.Size = New System.Drawing.Size(224, 32)
        Me.BtnTSet.TabIndex = 10
        Me.BtnTSet.Text = "解説・長文表示欄のフォント"
        '
        'BtnQSet
        '
        Me.BtnQSet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BtnQSet.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.BtnQSet.Location = New System.Drawing.Point(8, 72)
        Me.BtnQSet.Name = "BtnQSet"
        Me.BtnQSet.Size = New System.Drawing.Size(208, 32)
        Me.BtnQSet.TabIndex = 9
        Me.BtnQSet.Text = "問題表示欄のフォント"
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label3.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(200, 18)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(248, 40)
        Me.Label3.TabIndex = 8
        Me.Label3.Text = "アイウエオカキク"
        '
        'ComboBox1
        '
        Me.ComboBox1.CausesValidation = False
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Font = New System.Drawing.Font("MS UI Gothic", 27.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.ComboBox1.Items.AddRange(New Object() {"ア", "あ", "A", "a", "1", "①", "一", "Ⅰ"})
        Me.ComboBox1.Location = New System.Drawing.Point(112, 16)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(80, 45)
        Me.ComboBox1.TabIndex = 7
        '
        'Label2
        '
        Me.Label2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label2.Font = New System.Drawing.Font("MS UI Gothic", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label2.Location = New System.Drawing.Point(4, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(120, 48)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "問題番号の表示形式"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.AddRange(New System.Windows.Forms.Control() {Me.TimeOutNum, Me.Label5, Me.Label4, Me.TimeOutCheck})
        Me.GroupBox2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox2.Location = New System.Drawing.Point(8, 168)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(456, 96)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        '
        'TimeOutNum
        '
        Me.TimeOutNum.BackColor = System.Drawing.Color.White
        Me.TimeOutNum.DecimalPlaces = 1
        Me.TimeOutNum.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeOutNum.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.TimeOutNum.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TimeOutNum.Location = New System.Drawing.Point(176, 64)
        Me.TimeOutNum.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.TimeOutNum.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.TimeOutNum.Name = "TimeOutNum"
        Me.TimeOutNum.ReadOnly = True
        Me.TimeOutNum.Size = New System.Drawing.Size(88, 23)
        Me.TimeOutNum.TabIndex = 3
        Me.TimeOutNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label5
        '
        Me.Label5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label5.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label5.Location = New System.Drawing.Point(264, 64)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 24)
        Me.Label5.TabIndex = 2
        Me.Label5.Text = "倍に設定する"
        '
        'Label4
        '
        Me.Label4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label4.Font = New System.Drawing.Font("MS UI Gothic", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 64)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(176, 24)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "制限時間は、通常の"
        '
        'TimeOutCheck
        '
        Me.TimeOutCheck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.TimeOutCheck.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.TimeOutCheck.Location = New System.Drawing.Point(8, 16)
        Me.TimeOutCheck.Name = "TimeOutCheck"
        Me.TimeOutCheck.Size = New System.Drawing.Size(216, 25)
        Me.TimeOutCheck.TabIndex = 0
        Me.TimeOutCheck.Text = "時間制限機能を使用する"
        '
        'CheckBoxSound
        '
        Me.CheckBoxSound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBoxSound.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.CheckBoxSound.Location = New System.Drawing.Point(8, 272)
        Me.CheckBoxSound.Name = "CheckBoxSound"
        Me.CheckBoxSound.Size = New System.Drawing.Size(216, 25)
        Me.CheckBoxSound.TabIndex = 10
        Me.CheckBoxSound.Text = "効果音を使用する"
        '
        'FormSetting
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(472, 334)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CheckBoxSound, Me.GroupBox2, Me.GroupBox1, Me.BtnOK, Me.BtnCancel, Me.Label1})
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(480, 368)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(480, 336)
        Me.Name = "FormSetting"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.Text = "あさもぎ - アプリケーションの設定"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.TimeOutNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents BtnTSet As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnQSet As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TimeOutCheck As System.Windows.Forms.CheckBox
    Friend WithEvents BtnOK As System.Windows.Forms.Button
    Friend WithEvents TimeOutNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents CheckBoxSound As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnCancel As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
