<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelZipSetter
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.KCB_Part = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KG_Compression = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_Method = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Method = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_Level = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Level = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_Strategy = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Strategy = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_Encoding = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Encoding = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_EncodingUsage = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_EncodingUsage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_Zip64Usage = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Zip64Usage = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KG_Buffering = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_IOBS = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KNUD_IOBS = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KL_ZCBS = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KNUD_ZCBS = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KL_PDT = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KNUD_PDT = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KL_PDMBP = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KNUD_PDMBP = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KG_Protection = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_Encryption = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Encryption = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_Password = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Password = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KG_Splitting = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_Size = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_SizeValue = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KL_SplitSize = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KNUD_SplitSize = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.KG_SfxOptions = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_Name = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Name = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_Version = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Version = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_Copyright = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Copyright = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_Description = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Description = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_Flavor = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_Flavor = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KCHB_Quiet = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KL_Title = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Title = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_IconFile = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_IconFile = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_ExtractLocation = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_ExtractLocation = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_ExtractExistingAction = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KCB_ExtractExistingAction = New ComponentFactory.Krypton.Toolkit.KryptonComboBox()
        Me.KL_CompilerSwitches = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_CompilerSwitches = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KL_Command = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Command = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KCHB_RemoveUnpacked = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KG_Comment = New ComponentFactory.Krypton.Toolkit.KryptonGroup()
        Me.KL_Comment = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KTB_Comment = New ComponentFactory.Krypton.Toolkit.KryptonTextBox()
        Me.KCHB_EmbedZipInfos = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        CType(Me.KG_Compression, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_Compression.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Compression.Panel.SuspendLayout()
        Me.KG_Compression.SuspendLayout()
        CType(Me.KG_Buffering, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_Buffering.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Buffering.Panel.SuspendLayout()
        Me.KG_Buffering.SuspendLayout()
        CType(Me.KG_Protection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_Protection.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Protection.Panel.SuspendLayout()
        Me.KG_Protection.SuspendLayout()
        CType(Me.KG_Splitting, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_Splitting.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Splitting.Panel.SuspendLayout()
        Me.KG_Splitting.SuspendLayout()
        CType(Me.KG_SfxOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_SfxOptions.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_SfxOptions.Panel.SuspendLayout()
        Me.KG_SfxOptions.SuspendLayout()
        CType(Me.KG_Comment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KG_Comment.Panel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.KG_Comment.Panel.SuspendLayout()
        Me.KG_Comment.SuspendLayout()
        Me.SuspendLayout()
        '
        'KCB_Part
        '
        Me.KCB_Part.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Part.DropDownWidth = 150
        Me.KCB_Part.Items.AddRange(New Object() {"Compression", "Buffering", "Protection", "Splitting", "Sfx Options", "Comment"})
        Me.KCB_Part.Location = New System.Drawing.Point(4, 4)
        Me.KCB_Part.Name = "KCB_Part"
        Me.KCB_Part.Size = New System.Drawing.Size(150, 21)
        Me.KCB_Part.TabIndex = 0
        '
        'KG_Compression
        '
        Me.KG_Compression.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KG_Compression.Location = New System.Drawing.Point(0, 29)
        Me.KG_Compression.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Compression.Name = "KG_Compression"
        '
        'KG_Compression.Panel
        '
        Me.KG_Compression.Panel.Controls.Add(Me.KL_Method)
        Me.KG_Compression.Panel.Controls.Add(Me.KCB_Method)
        Me.KG_Compression.Panel.Controls.Add(Me.KL_Level)
        Me.KG_Compression.Panel.Controls.Add(Me.KCB_Level)
        Me.KG_Compression.Panel.Controls.Add(Me.KL_Strategy)
        Me.KG_Compression.Panel.Controls.Add(Me.KCB_Strategy)
        Me.KG_Compression.Panel.Controls.Add(Me.KL_Encoding)
        Me.KG_Compression.Panel.Controls.Add(Me.KCB_Encoding)
        Me.KG_Compression.Panel.Controls.Add(Me.KL_EncodingUsage)
        Me.KG_Compression.Panel.Controls.Add(Me.KCB_EncodingUsage)
        Me.KG_Compression.Panel.Controls.Add(Me.KL_Zip64Usage)
        Me.KG_Compression.Panel.Controls.Add(Me.KCB_Zip64Usage)
        Me.KG_Compression.Size = New System.Drawing.Size(400, 111)
        Me.KG_Compression.TabIndex = 1
        '
        'KL_Method
        '
        Me.KL_Method.Location = New System.Drawing.Point(4, 5)
        Me.KL_Method.Name = "KL_Method"
        Me.KL_Method.Size = New System.Drawing.Size(78, 20)
        Me.KL_Method.TabIndex = 0
        Me.KL_Method.Values.Text = "Method"
        '
        'KCB_Method
        '
        Me.KCB_Method.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Method.DropDownWidth = 102
        Me.KCB_Method.Items.AddRange(New Object() {"None", "Deflate", "BZip2"})
        Me.KCB_Method.Location = New System.Drawing.Point(84, 3)
        Me.KCB_Method.Name = "KCB_Method"
        Me.KCB_Method.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Method.TabIndex = 1
        '
        'KL_Level
        '
        Me.KL_Level.Location = New System.Drawing.Point(4, 32)
        Me.KL_Level.Name = "KL_Level"
        Me.KL_Level.Size = New System.Drawing.Size(78, 20)
        Me.KL_Level.TabIndex = 2
        Me.KL_Level.Values.Text = "Level"
        '
        'KCB_Level
        '
        Me.KCB_Level.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Level.DropDownWidth = 102
        Me.KCB_Level.Items.AddRange(New Object() {"0 None", "1 Best Speed", "2", "3", "4", "5", "6 Default", "7", "8", "9 Best Compression"})
        Me.KCB_Level.Location = New System.Drawing.Point(84, 30)
        Me.KCB_Level.Name = "KCB_Level"
        Me.KCB_Level.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Level.TabIndex = 3
        '
        'KL_Strategy
        '
        Me.KL_Strategy.Location = New System.Drawing.Point(4, 59)
        Me.KL_Strategy.Name = "KL_Strategy"
        Me.KL_Strategy.Size = New System.Drawing.Size(78, 20)
        Me.KL_Strategy.TabIndex = 4
        Me.KL_Strategy.Values.Text = "Strategy"
        '
        'KCB_Strategy
        '
        Me.KCB_Strategy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Strategy.DropDownWidth = 102
        Me.KCB_Strategy.Items.AddRange(New Object() {"Default", "Filtered", "Huffman Only"})
        Me.KCB_Strategy.Location = New System.Drawing.Point(84, 57)
        Me.KCB_Strategy.Name = "KCB_Strategy"
        Me.KCB_Strategy.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Strategy.TabIndex = 5
        '
        'KL_Encoding
        '
        Me.KL_Encoding.Location = New System.Drawing.Point(192, 5)
        Me.KL_Encoding.Name = "KL_Encoding"
        Me.KL_Encoding.Size = New System.Drawing.Size(78, 20)
        Me.KL_Encoding.TabIndex = 6
        Me.KL_Encoding.Values.Text = "Encoding"
        '
        'KCB_Encoding
        '
        Me.KCB_Encoding.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Encoding.DropDownWidth = 102
        Me.KCB_Encoding.Location = New System.Drawing.Point(272, 3)
        Me.KCB_Encoding.Name = "KCB_Encoding"
        Me.KCB_Encoding.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Encoding.TabIndex = 7
        '
        'KL_EncodingUsage
        '
        Me.KL_EncodingUsage.Location = New System.Drawing.Point(192, 32)
        Me.KL_EncodingUsage.Name = "KL_EncodingUsage"
        Me.KL_EncodingUsage.Size = New System.Drawing.Size(78, 20)
        Me.KL_EncodingUsage.TabIndex = 8
        Me.KL_EncodingUsage.Values.Text = "Use Encoding"
        '
        'KCB_EncodingUsage
        '
        Me.KCB_EncodingUsage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_EncodingUsage.DropDownWidth = 102
        Me.KCB_EncodingUsage.Items.AddRange(New Object() {"Never", "As Necessary", "Always"})
        Me.KCB_EncodingUsage.Location = New System.Drawing.Point(272, 30)
        Me.KCB_EncodingUsage.Name = "KCB_EncodingUsage"
        Me.KCB_EncodingUsage.Size = New System.Drawing.Size(102, 21)
        Me.KCB_EncodingUsage.TabIndex = 9
        '
        'KL_Zip64Usage
        '
        Me.KL_Zip64Usage.Location = New System.Drawing.Point(192, 59)
        Me.KL_Zip64Usage.Name = "KL_Zip64Usage"
        Me.KL_Zip64Usage.Size = New System.Drawing.Size(78, 20)
        Me.KL_Zip64Usage.TabIndex = 10
        Me.KL_Zip64Usage.Values.Text = "Use Zip64"
        '
        'KCB_Zip64Usage
        '
        Me.KCB_Zip64Usage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Zip64Usage.DropDownWidth = 102
        Me.KCB_Zip64Usage.Items.AddRange(New Object() {"Never", "As Necessary", "Always"})
        Me.KCB_Zip64Usage.Location = New System.Drawing.Point(272, 57)
        Me.KCB_Zip64Usage.Name = "KCB_Zip64Usage"
        Me.KCB_Zip64Usage.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Zip64Usage.TabIndex = 11
        '
        'KG_Buffering
        '
        Me.KG_Buffering.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KG_Buffering.Location = New System.Drawing.Point(0, 29)
        Me.KG_Buffering.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Buffering.Name = "KG_Buffering"
        '
        'KG_Buffering.Panel
        '
        Me.KG_Buffering.Panel.Controls.Add(Me.KL_IOBS)
        Me.KG_Buffering.Panel.Controls.Add(Me.KNUD_IOBS)
        Me.KG_Buffering.Panel.Controls.Add(Me.KL_ZCBS)
        Me.KG_Buffering.Panel.Controls.Add(Me.KNUD_ZCBS)
        Me.KG_Buffering.Panel.Controls.Add(Me.KL_PDT)
        Me.KG_Buffering.Panel.Controls.Add(Me.KNUD_PDT)
        Me.KG_Buffering.Panel.Controls.Add(Me.KL_PDMBP)
        Me.KG_Buffering.Panel.Controls.Add(Me.KNUD_PDMBP)
        Me.KG_Buffering.Size = New System.Drawing.Size(400, 111)
        Me.KG_Buffering.TabIndex = 2
        '
        'KL_IOBS
        '
        Me.KL_IOBS.Location = New System.Drawing.Point(4, 5)
        Me.KL_IOBS.Name = "KL_IOBS"
        Me.KL_IOBS.Size = New System.Drawing.Size(200, 20)
        Me.KL_IOBS.TabIndex = 0
        Me.KL_IOBS.Values.Text = "IO Buffer Size (IOBS)"
        '
        'KNUD_IOBS
        '
        Me.KNUD_IOBS.Location = New System.Drawing.Point(206, 3)
        Me.KNUD_IOBS.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.KNUD_IOBS.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KNUD_IOBS.Name = "KNUD_IOBS"
        Me.KNUD_IOBS.Size = New System.Drawing.Size(120, 20)
        Me.KNUD_IOBS.TabIndex = 1
        Me.KNUD_IOBS.ThousandsSeparator = True
        '
        'KL_ZCBS
        '
        Me.KL_ZCBS.Location = New System.Drawing.Point(4, 32)
        Me.KL_ZCBS.Name = "KL_ZCBS"
        Me.KL_ZCBS.Size = New System.Drawing.Size(200, 20)
        Me.KL_ZCBS.TabIndex = 2
        Me.KL_ZCBS.Values.Text = "Codec Buffer Size (ZCBS)"
        '
        'KNUD_ZCBS
        '
        Me.KNUD_ZCBS.Location = New System.Drawing.Point(206, 30)
        Me.KNUD_ZCBS.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.KNUD_ZCBS.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KNUD_ZCBS.Name = "KNUD_ZCBS"
        Me.KNUD_ZCBS.Size = New System.Drawing.Size(120, 20)
        Me.KNUD_ZCBS.TabIndex = 3
        Me.KNUD_ZCBS.ThousandsSeparator = True
        '
        'KL_PDT
        '
        Me.KL_PDT.Location = New System.Drawing.Point(4, 59)
        Me.KL_PDT.Name = "KL_PDT"
        Me.KL_PDT.Size = New System.Drawing.Size(200, 20)
        Me.KL_PDT.TabIndex = 4
        Me.KL_PDT.Values.Text = "Parallel Deflate Threshold (PDT)"
        '
        'KNUD_PDT
        '
        Me.KNUD_PDT.Location = New System.Drawing.Point(206, 57)
        Me.KNUD_PDT.Maximum = New Decimal(New Integer() {-1, 2147483647, 0, 0})
        Me.KNUD_PDT.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.KNUD_PDT.Name = "KNUD_PDT"
        Me.KNUD_PDT.Size = New System.Drawing.Size(120, 20)
        Me.KNUD_PDT.TabIndex = 5
        Me.KNUD_PDT.ThousandsSeparator = True
        '
        'KL_PDMBP
        '
        Me.KL_PDMBP.Location = New System.Drawing.Point(4, 86)
        Me.KL_PDMBP.Name = "KL_PDMBP"
        Me.KL_PDMBP.Size = New System.Drawing.Size(200, 20)
        Me.KL_PDMBP.TabIndex = 6
        Me.KL_PDMBP.Values.Text = "Parallel Buffer Pairs (PDMBP)"
        '
        'KNUD_PDMBP
        '
        Me.KNUD_PDMBP.Location = New System.Drawing.Point(206, 84)
        Me.KNUD_PDMBP.Maximum = New Decimal(New Integer() {2147483647, 0, 0, 0})
        Me.KNUD_PDMBP.Minimum = New Decimal(New Integer() {4, 0, 0, 0})
        Me.KNUD_PDMBP.Name = "KNUD_PDMBP"
        Me.KNUD_PDMBP.Size = New System.Drawing.Size(120, 20)
        Me.KNUD_PDMBP.TabIndex = 7
        Me.KNUD_PDMBP.ThousandsSeparator = True
        '
        'KG_Protection
        '
        Me.KG_Protection.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KG_Protection.Location = New System.Drawing.Point(0, 29)
        Me.KG_Protection.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Protection.Name = "KG_Protection"
        '
        'KG_Protection.Panel
        '
        Me.KG_Protection.Panel.Controls.Add(Me.KL_Encryption)
        Me.KG_Protection.Panel.Controls.Add(Me.KCB_Encryption)
        Me.KG_Protection.Panel.Controls.Add(Me.KL_Password)
        Me.KG_Protection.Panel.Controls.Add(Me.KTB_Password)
        Me.KG_Protection.Size = New System.Drawing.Size(400, 111)
        Me.KG_Protection.TabIndex = 3
        '
        'KL_Encryption
        '
        Me.KL_Encryption.Location = New System.Drawing.Point(4, 5)
        Me.KL_Encryption.Name = "KL_Encryption"
        Me.KL_Encryption.Size = New System.Drawing.Size(78, 20)
        Me.KL_Encryption.TabIndex = 0
        Me.KL_Encryption.Values.Text = "Encryption"
        '
        'KCB_Encryption
        '
        Me.KCB_Encryption.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Encryption.DropDownWidth = 150
        Me.KCB_Encryption.Items.AddRange(New Object() {"None", "PkzipWeak", "WinZipAes128", "WinZipAes256"})
        Me.KCB_Encryption.Location = New System.Drawing.Point(84, 3)
        Me.KCB_Encryption.Name = "KCB_Encryption"
        Me.KCB_Encryption.Size = New System.Drawing.Size(150, 21)
        Me.KCB_Encryption.TabIndex = 1
        '
        'KL_Password
        '
        Me.KL_Password.Location = New System.Drawing.Point(4, 32)
        Me.KL_Password.Name = "KL_Password"
        Me.KL_Password.Size = New System.Drawing.Size(78, 20)
        Me.KL_Password.TabIndex = 2
        Me.KL_Password.Values.Text = "Password"
        '
        'KTB_Password
        '
        Me.KTB_Password.Location = New System.Drawing.Point(84, 30)
        Me.KTB_Password.Name = "KTB_Password"
        Me.KTB_Password.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.KTB_Password.Size = New System.Drawing.Size(150, 20)
        Me.KTB_Password.TabIndex = 3
        '
        'KG_Splitting
        '
        Me.KG_Splitting.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KG_Splitting.Location = New System.Drawing.Point(0, 29)
        Me.KG_Splitting.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Splitting.Name = "KG_Splitting"
        '
        'KG_Splitting.Panel
        '
        Me.KG_Splitting.Panel.Controls.Add(Me.KL_Size)
        Me.KG_Splitting.Panel.Controls.Add(Me.KL_SizeValue)
        Me.KG_Splitting.Panel.Controls.Add(Me.KL_SplitSize)
        Me.KG_Splitting.Panel.Controls.Add(Me.KNUD_SplitSize)
        Me.KG_Splitting.Size = New System.Drawing.Size(400, 111)
        Me.KG_Splitting.TabIndex = 4
        '
        'KL_Size
        '
        Me.KL_Size.Location = New System.Drawing.Point(4, 5)
        Me.KL_Size.Name = "KL_Size"
        Me.KL_Size.Size = New System.Drawing.Size(100, 20)
        Me.KL_Size.TabIndex = 0
        Me.KL_Size.Values.Text = "Content Size"
        '
        'KL_SizeValue
        '
        Me.KL_SizeValue.Location = New System.Drawing.Point(110, 5)
        Me.KL_SizeValue.Name = "KL_SizeValue"
        Me.KL_SizeValue.Size = New System.Drawing.Size(150, 20)
        Me.KL_SizeValue.TabIndex = 1
        Me.KL_SizeValue.Values.Text = "0"
        '
        'KL_SplitSize
        '
        Me.KL_SplitSize.Location = New System.Drawing.Point(4, 32)
        Me.KL_SplitSize.Name = "KL_SplitSize"
        Me.KL_SplitSize.Size = New System.Drawing.Size(100, 20)
        Me.KL_SplitSize.TabIndex = 2
        Me.KL_SplitSize.Values.Text = "Split Size (bytes)"
        '
        'KNUD_SplitSize
        '
        Me.KNUD_SplitSize.Increment = New Decimal(New Integer() {65536, 0, 0, 0})
        Me.KNUD_SplitSize.Location = New System.Drawing.Point(110, 30)
        Me.KNUD_SplitSize.Maximum = New Decimal(New Integer() {-1, 2147483647, 0, 0})
        Me.KNUD_SplitSize.Minimum = New Decimal(New Integer() {0, 0, 0, 0})
        Me.KNUD_SplitSize.Name = "KNUD_SplitSize"
        Me.KNUD_SplitSize.Size = New System.Drawing.Size(150, 20)
        Me.KNUD_SplitSize.TabIndex = 3
        Me.KNUD_SplitSize.ThousandsSeparator = True
        '
        'KG_SfxOptions
        '
        Me.KG_SfxOptions.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KG_SfxOptions.Location = New System.Drawing.Point(0, 29)
        Me.KG_SfxOptions.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_SfxOptions.Name = "KG_SfxOptions"
        '
        'KG_SfxOptions.Panel
        '
        Me.KG_SfxOptions.Panel.AutoScroll = True
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Name)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_Name)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Version)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_Version)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Copyright)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_Copyright)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Description)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_Description)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Flavor)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KCB_Flavor)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KCHB_Quiet)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Title)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_Title)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_IconFile)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_IconFile)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_ExtractLocation)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KCB_ExtractLocation)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_ExtractExistingAction)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KCB_ExtractExistingAction)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_CompilerSwitches)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_CompilerSwitches)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KL_Command)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KTB_Command)
        Me.KG_SfxOptions.Panel.Controls.Add(Me.KCHB_RemoveUnpacked)
        Me.KG_SfxOptions.Size = New System.Drawing.Size(400, 111)
        Me.KG_SfxOptions.TabIndex = 5
        '
        'KL_Name
        '
        Me.KL_Name.Location = New System.Drawing.Point(4, 5)
        Me.KL_Name.Name = "KL_Name"
        Me.KL_Name.Size = New System.Drawing.Size(78, 20)
        Me.KL_Name.TabIndex = 0
        Me.KL_Name.Values.Text = "Name"
        '
        'KTB_Name
        '
        Me.KTB_Name.Location = New System.Drawing.Point(84, 3)
        Me.KTB_Name.Name = "KTB_Name"
        Me.KTB_Name.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Name.TabIndex = 1
        '
        'KL_Version
        '
        Me.KL_Version.Location = New System.Drawing.Point(192, 5)
        Me.KL_Version.Name = "KL_Version"
        Me.KL_Version.Size = New System.Drawing.Size(78, 20)
        Me.KL_Version.TabIndex = 2
        Me.KL_Version.Values.Text = "Version"
        '
        'KTB_Version
        '
        Me.KTB_Version.Location = New System.Drawing.Point(272, 3)
        Me.KTB_Version.Name = "KTB_Version"
        Me.KTB_Version.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Version.TabIndex = 3
        '
        'KL_Copyright
        '
        Me.KL_Copyright.Location = New System.Drawing.Point(4, 32)
        Me.KL_Copyright.Name = "KL_Copyright"
        Me.KL_Copyright.Size = New System.Drawing.Size(78, 20)
        Me.KL_Copyright.TabIndex = 4
        Me.KL_Copyright.Values.Text = "Copyright"
        '
        'KTB_Copyright
        '
        Me.KTB_Copyright.Location = New System.Drawing.Point(84, 30)
        Me.KTB_Copyright.Name = "KTB_Copyright"
        Me.KTB_Copyright.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Copyright.TabIndex = 5
        '
        'KL_Description
        '
        Me.KL_Description.Location = New System.Drawing.Point(192, 32)
        Me.KL_Description.Name = "KL_Description"
        Me.KL_Description.Size = New System.Drawing.Size(78, 20)
        Me.KL_Description.TabIndex = 6
        Me.KL_Description.Values.Text = "Description"
        '
        'KTB_Description
        '
        Me.KTB_Description.Location = New System.Drawing.Point(272, 30)
        Me.KTB_Description.Name = "KTB_Description"
        Me.KTB_Description.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Description.TabIndex = 7
        '
        'KL_Flavor
        '
        Me.KL_Flavor.Location = New System.Drawing.Point(4, 59)
        Me.KL_Flavor.Name = "KL_Flavor"
        Me.KL_Flavor.Size = New System.Drawing.Size(78, 20)
        Me.KL_Flavor.TabIndex = 8
        Me.KL_Flavor.Values.Text = "Flavor"
        '
        'KCB_Flavor
        '
        Me.KCB_Flavor.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_Flavor.DropDownWidth = 102
        Me.KCB_Flavor.Items.AddRange(New Object() {"Console", "Windows Forms"})
        Me.KCB_Flavor.Location = New System.Drawing.Point(84, 57)
        Me.KCB_Flavor.Name = "KCB_Flavor"
        Me.KCB_Flavor.Size = New System.Drawing.Size(102, 21)
        Me.KCB_Flavor.TabIndex = 9
        '
        'KCHB_Quiet
        '
        Me.KCHB_Quiet.Location = New System.Drawing.Point(192, 57)
        Me.KCHB_Quiet.Name = "KCHB_Quiet"
        Me.KCHB_Quiet.Size = New System.Drawing.Size(180, 20)
        Me.KCHB_Quiet.TabIndex = 10
        Me.KCHB_Quiet.Text = "Quiet"
        '
        'KL_Title
        '
        Me.KL_Title.Location = New System.Drawing.Point(4, 86)
        Me.KL_Title.Name = "KL_Title"
        Me.KL_Title.Size = New System.Drawing.Size(78, 20)
        Me.KL_Title.TabIndex = 11
        Me.KL_Title.Values.Text = "Title"
        '
        'KTB_Title
        '
        Me.KTB_Title.Location = New System.Drawing.Point(84, 84)
        Me.KTB_Title.Name = "KTB_Title"
        Me.KTB_Title.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Title.TabIndex = 12
        '
        'KL_IconFile
        '
        Me.KL_IconFile.Location = New System.Drawing.Point(192, 86)
        Me.KL_IconFile.Name = "KL_IconFile"
        Me.KL_IconFile.Size = New System.Drawing.Size(78, 20)
        Me.KL_IconFile.TabIndex = 13
        Me.KL_IconFile.Values.Text = "Icon File"
        '
        'KTB_IconFile
        '
        Me.KTB_IconFile.Location = New System.Drawing.Point(272, 84)
        Me.KTB_IconFile.Name = "KTB_IconFile"
        Me.KTB_IconFile.Size = New System.Drawing.Size(102, 20)
        Me.KTB_IconFile.TabIndex = 14
        '
        'KL_ExtractLocation
        '
        Me.KL_ExtractLocation.Location = New System.Drawing.Point(4, 113)
        Me.KL_ExtractLocation.Name = "KL_ExtractLocation"
        Me.KL_ExtractLocation.Size = New System.Drawing.Size(78, 20)
        Me.KL_ExtractLocation.TabIndex = 15
        Me.KL_ExtractLocation.Values.Text = "Extract To"
        '
        'KCB_ExtractLocation
        '
        Me.KCB_ExtractLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_ExtractLocation.DropDownWidth = 102
        Me.KCB_ExtractLocation.Location = New System.Drawing.Point(84, 111)
        Me.KCB_ExtractLocation.Name = "KCB_ExtractLocation"
        Me.KCB_ExtractLocation.Size = New System.Drawing.Size(102, 21)
        Me.KCB_ExtractLocation.TabIndex = 16
        '
        'KL_ExtractExistingAction
        '
        Me.KL_ExtractExistingAction.Location = New System.Drawing.Point(192, 113)
        Me.KL_ExtractExistingAction.Name = "KL_ExtractExistingAction"
        Me.KL_ExtractExistingAction.Size = New System.Drawing.Size(78, 20)
        Me.KL_ExtractExistingAction.TabIndex = 17
        Me.KL_ExtractExistingAction.Values.Text = "If Existing"
        '
        'KCB_ExtractExistingAction
        '
        Me.KCB_ExtractExistingAction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KCB_ExtractExistingAction.DropDownWidth = 102
        Me.KCB_ExtractExistingAction.Items.AddRange(New Object() {"Throw", "Overwrite Silently", "Do Not Overwrite", "Invoke Extract Progress Event"})
        Me.KCB_ExtractExistingAction.Location = New System.Drawing.Point(272, 111)
        Me.KCB_ExtractExistingAction.Name = "KCB_ExtractExistingAction"
        Me.KCB_ExtractExistingAction.Size = New System.Drawing.Size(102, 21)
        Me.KCB_ExtractExistingAction.TabIndex = 18
        '
        'KL_CompilerSwitches
        '
        Me.KL_CompilerSwitches.Location = New System.Drawing.Point(4, 140)
        Me.KL_CompilerSwitches.Name = "KL_CompilerSwitches"
        Me.KL_CompilerSwitches.Size = New System.Drawing.Size(78, 20)
        Me.KL_CompilerSwitches.TabIndex = 19
        Me.KL_CompilerSwitches.Values.Text = "Switches"
        '
        'KTB_CompilerSwitches
        '
        Me.KTB_CompilerSwitches.Location = New System.Drawing.Point(84, 138)
        Me.KTB_CompilerSwitches.Name = "KTB_CompilerSwitches"
        Me.KTB_CompilerSwitches.Size = New System.Drawing.Size(102, 20)
        Me.KTB_CompilerSwitches.TabIndex = 20
        '
        'KL_Command
        '
        Me.KL_Command.Location = New System.Drawing.Point(192, 140)
        Me.KL_Command.Name = "KL_Command"
        Me.KL_Command.Size = New System.Drawing.Size(78, 20)
        Me.KL_Command.TabIndex = 21
        Me.KL_Command.Values.Text = "Command"
        '
        'KTB_Command
        '
        Me.KTB_Command.Location = New System.Drawing.Point(272, 138)
        Me.KTB_Command.Name = "KTB_Command"
        Me.KTB_Command.Size = New System.Drawing.Size(102, 20)
        Me.KTB_Command.TabIndex = 22
        '
        'KCHB_RemoveUnpacked
        '
        Me.KCHB_RemoveUnpacked.Location = New System.Drawing.Point(4, 165)
        Me.KCHB_RemoveUnpacked.Name = "KCHB_RemoveUnpacked"
        Me.KCHB_RemoveUnpacked.Size = New System.Drawing.Size(180, 20)
        Me.KCHB_RemoveUnpacked.TabIndex = 23
        Me.KCHB_RemoveUnpacked.Text = "Remove Unpacked"
        '
        'KG_Comment
        '
        Me.KG_Comment.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.KG_Comment.Location = New System.Drawing.Point(0, 29)
        Me.KG_Comment.Margin = New System.Windows.Forms.Padding(0)
        Me.KG_Comment.Name = "KG_Comment"
        '
        'KG_Comment.Panel
        '
        Me.KG_Comment.Panel.Controls.Add(Me.KL_Comment)
        Me.KG_Comment.Panel.Controls.Add(Me.KTB_Comment)
        Me.KG_Comment.Panel.Controls.Add(Me.KCHB_EmbedZipInfos)
        Me.KG_Comment.Size = New System.Drawing.Size(400, 111)
        Me.KG_Comment.TabIndex = 6
        '
        'KL_Comment
        '
        Me.KL_Comment.Location = New System.Drawing.Point(4, 5)
        Me.KL_Comment.Name = "KL_Comment"
        Me.KL_Comment.Size = New System.Drawing.Size(78, 20)
        Me.KL_Comment.TabIndex = 0
        Me.KL_Comment.Values.Text = "Text"
        '
        'KTB_Comment
        '
        Me.KTB_Comment.Location = New System.Drawing.Point(84, 3)
        Me.KTB_Comment.Multiline = True
        Me.KTB_Comment.Name = "KTB_Comment"
        Me.KTB_Comment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.KTB_Comment.Size = New System.Drawing.Size(290, 75)
        Me.KTB_Comment.TabIndex = 1
        '
        'KCHB_EmbedZipInfos
        '
        Me.KCHB_EmbedZipInfos.Location = New System.Drawing.Point(84, 84)
        Me.KCHB_EmbedZipInfos.Name = "KCHB_EmbedZipInfos"
        Me.KCHB_EmbedZipInfos.Size = New System.Drawing.Size(290, 20)
        Me.KCHB_EmbedZipInfos.TabIndex = 2
        Me.KCHB_EmbedZipInfos.Text = "Embed Zip Infos"
        '
        'PanelZipSetter
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.Controls.Add(Me.KG_Comment)
        Me.Controls.Add(Me.KG_SfxOptions)
        Me.Controls.Add(Me.KG_Splitting)
        Me.Controls.Add(Me.KG_Protection)
        Me.Controls.Add(Me.KG_Buffering)
        Me.Controls.Add(Me.KG_Compression)
        Me.Controls.Add(Me.KCB_Part)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "PanelZipSetter"
        Me.Size = New System.Drawing.Size(400, 140)
        CType(Me.KG_Compression.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Compression.Panel.ResumeLayout(False)
        Me.KG_Compression.Panel.PerformLayout()
        CType(Me.KG_Compression, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Compression.ResumeLayout(False)
        CType(Me.KG_Buffering.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Buffering.Panel.ResumeLayout(False)
        Me.KG_Buffering.Panel.PerformLayout()
        CType(Me.KG_Buffering, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Buffering.ResumeLayout(False)
        CType(Me.KG_Protection.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Protection.Panel.ResumeLayout(False)
        Me.KG_Protection.Panel.PerformLayout()
        CType(Me.KG_Protection, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Protection.ResumeLayout(False)
        CType(Me.KG_Splitting.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Splitting.Panel.ResumeLayout(False)
        Me.KG_Splitting.Panel.PerformLayout()
        CType(Me.KG_Splitting, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Splitting.ResumeLayout(False)
        CType(Me.KG_SfxOptions.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_SfxOptions.Panel.ResumeLayout(False)
        Me.KG_SfxOptions.Panel.PerformLayout()
        CType(Me.KG_SfxOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_SfxOptions.ResumeLayout(False)
        CType(Me.KG_Comment.Panel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Comment.Panel.ResumeLayout(False)
        Me.KG_Comment.Panel.PerformLayout()
        CType(Me.KG_Comment, System.ComponentModel.ISupportInitialize).EndInit()
        Me.KG_Comment.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents KCB_Part As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KG_Compression As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_Method As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Method As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_Level As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Level As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_Strategy As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Strategy As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_Encoding As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Encoding As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_EncodingUsage As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_EncodingUsage As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_Zip64Usage As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Zip64Usage As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KG_Buffering As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_IOBS As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KNUD_IOBS As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KL_ZCBS As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KNUD_ZCBS As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KL_PDT As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KNUD_PDT As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KL_PDMBP As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KNUD_PDMBP As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KG_Protection As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_Encryption As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Encryption As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_Password As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Password As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KG_Splitting As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_Size As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_SizeValue As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KL_SplitSize As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KNUD_SplitSize As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents KG_SfxOptions As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_Name As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Name As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_Version As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Version As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_Copyright As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Copyright As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_Description As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Description As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_Flavor As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_Flavor As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KCHB_Quiet As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KL_Title As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Title As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_IconFile As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_IconFile As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_ExtractLocation As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_ExtractLocation As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_ExtractExistingAction As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KCB_ExtractExistingAction As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents KL_CompilerSwitches As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_CompilerSwitches As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KL_Command As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Command As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KCHB_RemoveUnpacked As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents KG_Comment As ComponentFactory.Krypton.Toolkit.KryptonGroup
    Friend WithEvents KL_Comment As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KTB_Comment As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents KCHB_EmbedZipInfos As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

End Class
