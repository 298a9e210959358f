<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class main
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(main))
        Me.First_Combo = New System.Windows.Forms.ComboBox()
        Me.ConvertLabel = New System.Windows.Forms.Label()
        Me.ToLabel = New System.Windows.Forms.Label()
        Me.ConvertBTN = New System.Windows.Forms.Button()
        Me.First_Txt_Value = New System.Windows.Forms.TextBox()
        Me.Second_Txt_Value = New System.Windows.Forms.TextBox()
        Me.InformationLabel = New System.Windows.Forms.Label()
        Me.Second_Combo = New System.Windows.Forms.ComboBox()
        Me.EConverTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.CopyBTN = New System.Windows.Forms.Button()
        Me.RequestLabel = New System.Windows.Forms.Label()
        Me.ClearBTN = New System.Windows.Forms.Button()
        Me.DebugBTN = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'First_Combo
        '
        Me.First_Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.First_Combo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.First_Combo.FormattingEnabled = True
        Me.First_Combo.Items.AddRange(New Object() {"Capacity", "Linear", "Temp.", "Weight"})
        Me.First_Combo.Location = New System.Drawing.Point(110, 25)
        Me.First_Combo.Name = "First_Combo"
        Me.First_Combo.Size = New System.Drawing.Size(77, 21)
        Me.First_Combo.TabIndex = 1
        '
        'ConvertLabel
        '
        Me.ConvertLabel.AutoSize = True
        Me.ConvertLabel.BackColor = System.Drawing.Color.Transparent
        Me.ConvertLabel.Location = New System.Drawing.Point(57, 9)
        Me.ConvertLabel.Name = "ConvertLabel"
        Me.ConvertLabel.Size = New System.Drawing.Size(90, 13)
        Me.ConvertLabel.TabIndex = 2
        Me.ConvertLabel.Text = "I want to convert:"
        '
        'ToLabel
        '
        Me.ToLabel.AutoSize = True
        Me.ToLabel.BackColor = System.Drawing.Color.Transparent
        Me.ToLabel.Location = New System.Drawing.Point(92, 48)
        Me.ToLabel.Name = "ToLabel"
        Me.ToLabel.Size = New System.Drawing.Size(20, 13)
        Me.ToLabel.TabIndex = 3
        Me.ToLabel.Text = "To"
        '
        'ConvertBTN
        '
        Me.ConvertBTN.Location = New System.Drawing.Point(70, 93)
        Me.ConvertBTN.Name = "ConvertBTN"
        Me.ConvertBTN.Size = New System.Drawing.Size(65, 23)
        Me.ConvertBTN.TabIndex = 6
        Me.ConvertBTN.Text = "Convert"
        Me.ConvertBTN.UseVisualStyleBackColor = True
        '
        'First_Txt_Value
        '
        Me.First_Txt_Value.BackColor = System.Drawing.SystemColors.Window
        Me.First_Txt_Value.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.First_Txt_Value.Location = New System.Drawing.Point(18, 25)
        Me.First_Txt_Value.MaxLength = 13
        Me.First_Txt_Value.Name = "First_Txt_Value"
        Me.First_Txt_Value.Size = New System.Drawing.Size(86, 20)
        Me.First_Txt_Value.TabIndex = 7
        Me.First_Txt_Value.Text = "0"
        Me.First_Txt_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Second_Txt_Value
        '
        Me.Second_Txt_Value.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Second_Txt_Value.Location = New System.Drawing.Point(18, 67)
        Me.Second_Txt_Value.MaxLength = 100
        Me.Second_Txt_Value.Name = "Second_Txt_Value"
        Me.Second_Txt_Value.ReadOnly = True
        Me.Second_Txt_Value.Size = New System.Drawing.Size(86, 20)
        Me.Second_Txt_Value.TabIndex = 8
        Me.Second_Txt_Value.Text = "0"
        Me.Second_Txt_Value.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'InformationLabel
        '
        Me.InformationLabel.AutoSize = True
        Me.InformationLabel.BackColor = System.Drawing.Color.Transparent
        Me.InformationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InformationLabel.ForeColor = System.Drawing.Color.Gray
        Me.InformationLabel.Location = New System.Drawing.Point(26, 168)
        Me.InformationLabel.Name = "InformationLabel"
        Me.InformationLabel.Size = New System.Drawing.Size(153, 12)
        Me.InformationLabel.TabIndex = 9
        Me.InformationLabel.Text = "Donate to the Wikimedia foundation."
        '
        'Second_Combo
        '
        Me.Second_Combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Second_Combo.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.Second_Combo.FormattingEnabled = True
        Me.Second_Combo.Items.AddRange(New Object() {"Capacity", "Linear", "Temp.", "Weight"})
        Me.Second_Combo.Location = New System.Drawing.Point(110, 66)
        Me.Second_Combo.Name = "Second_Combo"
        Me.Second_Combo.Size = New System.Drawing.Size(77, 21)
        Me.Second_Combo.TabIndex = 10
        '
        'CopyBTN
        '
        Me.CopyBTN.BackColor = System.Drawing.Color.SkyBlue
        Me.CopyBTN.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.CopyBTN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.CopyBTN.Location = New System.Drawing.Point(141, 93)
        Me.CopyBTN.Name = "CopyBTN"
        Me.CopyBTN.Size = New System.Drawing.Size(46, 23)
        Me.CopyBTN.TabIndex = 11
        Me.CopyBTN.Text = "Copy"
        Me.EConverTip.SetToolTip(Me.CopyBTN, "Copies the conversion to the clipboard.")
        Me.CopyBTN.UseVisualStyleBackColor = False
        Me.CopyBTN.Visible = False
        '
        'RequestLabel
        '
        Me.RequestLabel.AutoSize = True
        Me.RequestLabel.BackColor = System.Drawing.Color.Transparent
        Me.RequestLabel.Enabled = False
        Me.RequestLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RequestLabel.ForeColor = System.Drawing.Color.Silver
        Me.RequestLabel.Location = New System.Drawing.Point(68, 119)
        Me.RequestLabel.Name = "RequestLabel"
        Me.RequestLabel.Size = New System.Drawing.Size(119, 12)
        Me.RequestLabel.TabIndex = 14
        Me.RequestLabel.Text = "Request more conversions."
        Me.EConverTip.SetToolTip(Me.RequestLabel, "Are we missing a conversion you need?")
        Me.RequestLabel.Visible = False
        '
        'ClearBTN
        '
        Me.ClearBTN.BackColor = System.Drawing.Color.IndianRed
        Me.ClearBTN.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.ClearBTN.Location = New System.Drawing.Point(18, 93)
        Me.ClearBTN.Name = "ClearBTN"
        Me.ClearBTN.Size = New System.Drawing.Size(46, 23)
        Me.ClearBTN.TabIndex = 12
        Me.ClearBTN.Text = "Clear"
        Me.ClearBTN.UseVisualStyleBackColor = False
        Me.ClearBTN.Visible = False
        '
        'DebugBTN
        '
        Me.DebugBTN.FlatAppearance.BorderColor = System.Drawing.Color.MediumOrchid
        Me.DebugBTN.Location = New System.Drawing.Point(18, 139)
        Me.DebugBTN.Name = "DebugBTN"
        Me.DebugBTN.Size = New System.Drawing.Size(169, 21)
        Me.DebugBTN.TabIndex = 13
        Me.DebugBTN.Text = "Debug"
        Me.DebugBTN.UseVisualStyleBackColor = True
        Me.DebugBTN.Visible = False
        '
        'main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = Global.Converter.My.Resources.Resources.Background_Image
        Me.ClientSize = New System.Drawing.Size(204, 189)
        Me.Controls.Add(Me.RequestLabel)
        Me.Controls.Add(Me.DebugBTN)
        Me.Controls.Add(Me.ClearBTN)
        Me.Controls.Add(Me.CopyBTN)
        Me.Controls.Add(Me.Second_Combo)
        Me.Controls.Add(Me.InformationLabel)
        Me.Controls.Add(Me.Second_Txt_Value)
        Me.Controls.Add(Me.First_Txt_Value)
        Me.Controls.Add(Me.ConvertBTN)
        Me.Controls.Add(Me.ToLabel)
        Me.Controls.Add(Me.ConvertLabel)
        Me.Controls.Add(Me.First_Combo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Unit Converter"
        Me.TransparencyKey = System.Drawing.Color.Red
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ConvertLabel As System.Windows.Forms.Label
    Friend WithEvents ToLabel As System.Windows.Forms.Label
    Friend WithEvents First_Txt_Value As System.Windows.Forms.TextBox
    Friend WithEvents InformationLabel As System.Windows.Forms.Label
    Friend WithEvents Second_Txt_Value As System.Windows.Forms.TextBox
    Friend WithEvents Second_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents EConverTip As System.Windows.Forms.ToolTip
    Friend WithEvents CopyBTN As System.Windows.Forms.Button
    Friend WithEvents ClearBTN As System.Windows.Forms.Button
    Friend WithEvents First_Combo As System.Windows.Forms.ComboBox
    Friend WithEvents RequestLabel As System.Windows.Forms.Label
    Friend WithEvents DebugBTN As System.Windows.Forms.Button

End Class
