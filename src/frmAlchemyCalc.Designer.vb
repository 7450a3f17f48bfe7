Partial Class frmAlchemyCalc
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub 'Dispose

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.radPotion = New System.Windows.Forms.RadioButton
        Me.radPoison = New System.Windows.Forms.RadioButton
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboPotion = New System.Windows.Forms.ComboBox
        Me.cboPoison = New System.Windows.Forms.ComboBox
        Me.chkAllIngredients = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboIngredient1 = New System.Windows.Forms.ComboBox
        Me.cboIngredient2 = New System.Windows.Forms.ComboBox
        Me.cboIngredient3 = New System.Windows.Forms.ComboBox
        Me.cboIngredient4 = New System.Windows.Forms.ComboBox
        Me.cmdLock1 = New System.Windows.Forms.Button
        Me.cmdLock2 = New System.Windows.Forms.Button
        Me.cmdLock3 = New System.Windows.Forms.Button
        Me.cmdLock4 = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboLevel = New System.Windows.Forms.ComboBox
        Me.chkBrowse = New System.Windows.Forms.CheckBox
        Me.cmdHelp = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.radPotion)
        Me.GroupBox1.Controls.Add(Me.radPoison)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 8)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 48)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Effect Type"
        '
        'radPotion
        '
        Me.radPotion.Checked = True
        Me.radPotion.Location = New System.Drawing.Point(12, 18)
        Me.radPotion.Name = "radPotion"
        Me.radPotion.Size = New System.Drawing.Size(80, 24)
        Me.radPotion.TabIndex = 0
        Me.radPotion.TabStop = True
        Me.radPotion.Text = "Potion"
        '
        'radPoison
        '
        Me.radPoison.Location = New System.Drawing.Point(104, 18)
        Me.radPoison.Name = "radPoison"
        Me.radPoison.Size = New System.Drawing.Size(80, 24)
        Me.radPoison.TabIndex = 1
        Me.radPoison.Text = "Poison"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(200, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Effect:"
        '
        'cboPotion
        '
        Me.cboPotion.Items.AddRange(New Object() {"Calm Mind", "Mend Wounds", "Night Sight", "Steady Hands", "Swift Feet", "Warm Blood"})
        Me.cboPotion.Location = New System.Drawing.Point(12, 82)
        Me.cboPotion.Name = "cboPotion"
        Me.cboPotion.Size = New System.Drawing.Size(200, 21)
        Me.cboPotion.TabIndex = 2
        Me.cboPotion.Text = "[Choose Effect]"
        '
        'cboPoison
        '
        Me.cboPoison.Items.AddRange(New Object() {"Blurred Vision", "Chill Bones", "Damage Willpower", "Numb Tongue", "Slow Reflexes", "Sour Stomach"})
        Me.cboPoison.Location = New System.Drawing.Point(12, 82)
        Me.cboPoison.Name = "cboPoison"
        Me.cboPoison.Size = New System.Drawing.Size(200, 21)
        Me.cboPoison.TabIndex = 3
        Me.cboPoison.Text = "[Choose Effect]"
        Me.cboPoison.Visible = False
        '
        'chkAllIngredients
        '
        Me.chkAllIngredients.Location = New System.Drawing.Point(230, 80)
        Me.chkAllIngredients.Name = "chkAllIngredients"
        Me.chkAllIngredients.Size = New System.Drawing.Size(120, 24)
        Me.chkAllIngredients.TabIndex = 4
        Me.chkAllIngredients.Text = "All Ingredients"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 114)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(200, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Ingredients:"
        '
        'cboIngredient1
        '
        Me.cboIngredient1.Enabled = False
        Me.cboIngredient1.Location = New System.Drawing.Point(12, 132)
        Me.cboIngredient1.Name = "cboIngredient1"
        Me.cboIngredient1.Size = New System.Drawing.Size(200, 21)
        Me.cboIngredient1.TabIndex = 6
        Me.cboIngredient1.Text = "-none-"
        '
        'cmdLock1
        '
        Me.cmdLock1.Location = New System.Drawing.Point(218, 131)
        Me.cmdLock1.Name = "cmdLock1"
        Me.cmdLock1.Size = New System.Drawing.Size(24, 23)
        Me.cmdLock1.TabIndex = 7
        Me.cmdLock1.Text = ""
        '
        'cboIngredient2
        '
        Me.cboIngredient2.Enabled = False
        Me.cboIngredient2.Location = New System.Drawing.Point(12, 160)
        Me.cboIngredient2.Name = "cboIngredient2"
        Me.cboIngredient2.Size = New System.Drawing.Size(200, 21)
        Me.cboIngredient2.TabIndex = 8
        Me.cboIngredient2.Text = "-none-"
        '
        'cmdLock2
        '
        Me.cmdLock2.Location = New System.Drawing.Point(218, 159)
        Me.cmdLock2.Name = "cmdLock2"
        Me.cmdLock2.Size = New System.Drawing.Size(24, 23)
        Me.cmdLock2.TabIndex = 9
        Me.cmdLock2.Text = ""
        '
        'cboIngredient3
        '
        Me.cboIngredient3.Enabled = False
        Me.cboIngredient3.Location = New System.Drawing.Point(12, 188)
        Me.cboIngredient3.Name = "cboIngredient3"
        Me.cboIngredient3.Size = New System.Drawing.Size(200, 21)
        Me.cboIngredient3.TabIndex = 10
        Me.cboIngredient3.Text = "-none-"
        '
        'cmdLock3
        '
        Me.cmdLock3.Location = New System.Drawing.Point(218, 187)
        Me.cmdLock3.Name = "cmdLock3"
        Me.cmdLock3.Size = New System.Drawing.Size(24, 23)
        Me.cmdLock3.TabIndex = 11
        Me.cmdLock3.Text = ""
        '
        'cboIngredient4
        '
        Me.cboIngredient4.Enabled = False
        Me.cboIngredient4.Location = New System.Drawing.Point(12, 216)
        Me.cboIngredient4.Name = "cboIngredient4"
        Me.cboIngredient4.Size = New System.Drawing.Size(200, 21)
        Me.cboIngredient4.TabIndex = 12
        Me.cboIngredient4.Text = "-none-"
        '
        'cmdLock4
        '
        Me.cmdLock4.Location = New System.Drawing.Point(218, 215)
        Me.cmdLock4.Name = "cmdLock4"
        Me.cmdLock4.Size = New System.Drawing.Size(24, 23)
        Me.cmdLock4.TabIndex = 13
        Me.cmdLock4.Text = ""
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(262, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 16)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Level:"
        '
        'cboLevel
        '
        Me.cboLevel.Items.AddRange(New Object() {"1", "2", "3", "4"})
        Me.cboLevel.Location = New System.Drawing.Point(262, 132)
        Me.cboLevel.Name = "cboLevel"
        Me.cboLevel.Size = New System.Drawing.Size(60, 21)
        Me.cboLevel.TabIndex = 15
        Me.cboLevel.Text = "4"
        '
        'chkBrowse
        '
        Me.chkBrowse.Enabled = False
        Me.chkBrowse.Location = New System.Drawing.Point(262, 160)
        Me.chkBrowse.Name = "chkBrowse"
        Me.chkBrowse.Size = New System.Drawing.Size(80, 24)
        Me.chkBrowse.TabIndex = 16
        Me.chkBrowse.Text = "Browse"
        '
        'cmdHelp
        '
        Me.cmdHelp.Location = New System.Drawing.Point(262, 214)
        Me.cmdHelp.Name = "cmdHelp"
        Me.cmdHelp.Size = New System.Drawing.Size(80, 24)
        Me.cmdHelp.TabIndex = 17
        Me.cmdHelp.Text = "Help"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 248)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Effects:"
        '
        'txtResult
        '
        Me.txtResult.Location = New System.Drawing.Point(12, 266)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ReadOnly = True
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtResult.Size = New System.Drawing.Size(330, 120)
        Me.txtResult.TabIndex = 19
        '
        'frmAlchemyCalc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(356, 400)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboPotion)
        Me.Controls.Add(Me.cboPoison)
        Me.Controls.Add(Me.chkAllIngredients)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboIngredient1)
        Me.Controls.Add(Me.cmdLock1)
        Me.Controls.Add(Me.cboIngredient2)
        Me.Controls.Add(Me.cmdLock2)
        Me.Controls.Add(Me.cboIngredient3)
        Me.Controls.Add(Me.cmdLock3)
        Me.Controls.Add(Me.cboIngredient4)
        Me.Controls.Add(Me.cmdLock4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboLevel)
        Me.Controls.Add(Me.chkBrowse)
        Me.Controls.Add(Me.cmdHelp)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtResult)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "frmAlchemyCalc"
        Me.Text = "AlchemyCalc"
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents cboIngredient2 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIngredient3 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIngredient1 As System.Windows.Forms.ComboBox
    Friend WithEvents cboIngredient4 As System.Windows.Forms.ComboBox
    Friend WithEvents cboLevel As System.Windows.Forms.ComboBox
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents radPoison As System.Windows.Forms.RadioButton
    Friend WithEvents chkAllIngredients As System.Windows.Forms.CheckBox
    Friend WithEvents chkBrowse As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radPotion As System.Windows.Forms.RadioButton
    Friend WithEvents cmdHelp As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmdLock1 As System.Windows.Forms.Button
    Friend WithEvents cboPotion As System.Windows.Forms.ComboBox
    Friend WithEvents cmdLock2 As System.Windows.Forms.Button
    Friend WithEvents cmdLock3 As System.Windows.Forms.Button
    Friend WithEvents cmdLock4 As System.Windows.Forms.Button
    Friend WithEvents cboPoison As System.Windows.Forms.ComboBox

End Class
