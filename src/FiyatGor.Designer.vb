<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FiyatGor
    Inherits DevExpress.XtraEditors.XtraForm

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer = Nothing

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim SerializableAppearanceObject13 As DevExpress.Utils.SerializableAppearanceObject = New DevExpress.Utils.SerializableAppearanceObject()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FiyatGor))
        Me.RAFETIKET = New System.Windows.Forms.Button()
        Me.FIYAT_AD = New DevExpress.XtraEditors.LookUpEdit()
        Me.ANA_PANEL = New System.Windows.Forms.TableLayoutPanel()
        Me.SAG_BUTTON = New System.Windows.Forms.TableLayoutPanel()
        Me.GOSTER_PANEL = New System.Windows.Forms.TableLayoutPanel()
        Me.BARKODU = New System.Windows.Forms.Label()
        Me.ADI = New System.Windows.Forms.Label()
        Me.FIYAT = New DevExpress.XtraEditors.LabelControl()
        Me.BARKOD = New DevExpress.XtraEditors.TextEdit()
        Me.LOGO = New System.Windows.Forms.Label()
        Me.YAZ_PANEL = New System.Windows.Forms.TableLayoutPanel()
        Me.ADET = New DevExpress.XtraEditors.SpinEdit()
        Me.BUTON_PANEL = New System.Windows.Forms.TableLayoutPanel()
        Me.RAFETIKETYATAY = New System.Windows.Forms.Button()
        Me.URUNETIKET4LU = New System.Windows.Forms.Button()
        Me.VİZYON1 = New System.Windows.Forms.Button()
        Me.VİZYON2 = New System.Windows.Forms.Button()
        Me.VİZYON4 = New System.Windows.Forms.Button()
        Me.VİZYON4YATAY = New System.Windows.Forms.Button()
        Me.VİZYON6 = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.R1 = New System.Windows.Forms.Button()
        Me.R2 = New System.Windows.Forms.Button()
        Me.R3 = New System.Windows.Forms.Button()
        Me.R4 = New System.Windows.Forms.Button()
        Me.R5 = New System.Windows.Forms.Button()
        Me.R6 = New System.Windows.Forms.Button()
        Me.R7 = New System.Windows.Forms.Button()
        Me.R8 = New System.Windows.Forms.Button()
        Me.R9 = New System.Windows.Forms.Button()
        Me.R0 = New System.Windows.Forms.Button()
        Me.C = New System.Windows.Forms.Button()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.FIYAT_AD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ANA_PANEL.SuspendLayout()
        Me.SAG_BUTTON.SuspendLayout()
        Me.GOSTER_PANEL.SuspendLayout()
        CType(Me.BARKOD.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.YAZ_PANEL.SuspendLayout()
        CType(Me.ADET.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.BUTON_PANEL.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'RAFETIKET
        '
        Me.RAFETIKET.BackColor = System.Drawing.Color.CornflowerBlue
        Me.RAFETIKET.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RAFETIKET.FlatAppearance.BorderSize = 0
        Me.RAFETIKET.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RAFETIKET.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.RAFETIKET.ForeColor = System.Drawing.Color.White
        Me.RAFETIKET.Location = New System.Drawing.Point(2, 242)
        Me.RAFETIKET.Margin = New System.Windows.Forms.Padding(2)
        Me.RAFETIKET.Name = "RAFETIKET"
        Me.RAFETIKET.Size = New System.Drawing.Size(166, 41)
        Me.RAFETIKET.TabIndex = 1
        Me.RAFETIKET.TabStop = False
        Me.RAFETIKET.Tag = "27"
        Me.RAFETIKET.Text = "Raf etiketi"
        Me.RAFETIKET.UseVisualStyleBackColor = False
        '
        'FIYAT_AD
        '
        Me.FIYAT_AD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FIYAT_AD.Location = New System.Drawing.Point(6, 3)
        Me.FIYAT_AD.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.FIYAT_AD.Name = "FIYAT_AD"
        Me.FIYAT_AD.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FIYAT_AD.Properties.Appearance.Options.UseFont = True
        Me.FIYAT_AD.Properties.AppearanceDropDown.Font = New System.Drawing.Font("Tahoma", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.FIYAT_AD.Properties.AppearanceDropDown.Options.UseFont = True
        Me.FIYAT_AD.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.FIYAT_AD.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.FIYAT_AD.Properties.NullText = "Zorunlu fiyat adını seçiniz"
        Me.FIYAT_AD.Size = New System.Drawing.Size(334, 48)
        Me.FIYAT_AD.TabIndex = 2
        Me.FIYAT_AD.TabStop = False
        '
        'ANA_PANEL
        '
        Me.ANA_PANEL.ColumnCount = 2
        Me.ANA_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 70.0!))
        Me.ANA_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.ANA_PANEL.Controls.Add(Me.SAG_BUTTON, 0, 0)
        Me.ANA_PANEL.Controls.Add(Me.YAZ_PANEL, 1, 0)
        Me.ANA_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ANA_PANEL.Location = New System.Drawing.Point(0, 0)
        Me.ANA_PANEL.Name = "ANA_PANEL"
        Me.ANA_PANEL.RowCount = 1
        Me.ANA_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.ANA_PANEL.Size = New System.Drawing.Size(1173, 575)
        Me.ANA_PANEL.TabIndex = 3
        '
        'SAG_BUTTON
        '
        Me.SAG_BUTTON.ColumnCount = 1
        Me.SAG_BUTTON.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SAG_BUTTON.Controls.Add(Me.GOSTER_PANEL, 0, 2)
        Me.SAG_BUTTON.Controls.Add(Me.BARKOD, 0, 1)
        Me.SAG_BUTTON.Controls.Add(Me.LOGO, 0, 0)
        Me.SAG_BUTTON.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SAG_BUTTON.Location = New System.Drawing.Point(0, 0)
        Me.SAG_BUTTON.Margin = New System.Windows.Forms.Padding(0)
        Me.SAG_BUTTON.Name = "SAG_BUTTON"
        Me.SAG_BUTTON.RowCount = 3
        Me.SAG_BUTTON.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.SAG_BUTTON.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.SAG_BUTTON.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.SAG_BUTTON.Size = New System.Drawing.Size(821, 575)
        Me.SAG_BUTTON.TabIndex = 0
        '
        'GOSTER_PANEL
        '
        Me.GOSTER_PANEL.ColumnCount = 1
        Me.GOSTER_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GOSTER_PANEL.Controls.Add(Me.BARKODU, 0, 0)
        Me.GOSTER_PANEL.Controls.Add(Me.ADI, 0, 1)
        Me.GOSTER_PANEL.Controls.Add(Me.FIYAT, 0, 2)
        Me.GOSTER_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.GOSTER_PANEL.Location = New System.Drawing.Point(3, 355)
        Me.GOSTER_PANEL.Name = "GOSTER_PANEL"
        Me.GOSTER_PANEL.RowCount = 4
        Me.GOSTER_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.GOSTER_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.GOSTER_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.GOSTER_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.GOSTER_PANEL.Size = New System.Drawing.Size(815, 217)
        Me.GOSTER_PANEL.TabIndex = 1
        '
        'BARKODU
        '
        Me.BARKODU.AutoSize = True
        Me.BARKODU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BARKODU.Font = New System.Drawing.Font("Segoe UI", 36.0!, System.Drawing.FontStyle.Bold)
        Me.BARKODU.ForeColor = System.Drawing.Color.Black
        Me.BARKODU.Location = New System.Drawing.Point(3, 0)
        Me.BARKODU.Name = "BARKODU"
        Me.BARKODU.Size = New System.Drawing.Size(809, 60)
        Me.BARKODU.TabIndex = 0
        Me.BARKODU.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ADI
        '
        Me.ADI.AutoSize = True
        Me.ADI.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ADI.Font = New System.Drawing.Font("Segoe UI", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ADI.Location = New System.Drawing.Point(3, 60)
        Me.ADI.Name = "ADI"
        Me.ADI.Size = New System.Drawing.Size(809, 37)
        Me.ADI.TabIndex = 1
        Me.ADI.Text = "Ürünün fiyatını görmek için barkodunu okutunuz"
        Me.ADI.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FIYAT
        '
        Me.FIYAT.AllowHtmlString = True
        Me.FIYAT.Appearance.Options.UseTextOptions = True
        Me.FIYAT.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.FIYAT.Appearance.TextOptions.WordWrap = DevExpress.Utils.WordWrap.NoWrap
        Me.FIYAT.Dock = System.Windows.Forms.DockStyle.Fill
        Me.FIYAT.Location = New System.Drawing.Point(0, 97)
        Me.FIYAT.Margin = New System.Windows.Forms.Padding(0)
        Me.FIYAT.Name = "FIYAT"
        Me.FIYAT.Size = New System.Drawing.Size(815, 80)
        Me.FIYAT.TabIndex = 2
        '
        'BARKOD
        '
        Me.BARKOD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BARKOD.Location = New System.Drawing.Point(3, 303)
        Me.BARKOD.Name = "BARKOD"
        Me.BARKOD.Properties.Appearance.Font = New System.Drawing.Font("Segoe UI Semibold", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.BARKOD.Properties.Appearance.ForeColor = System.Drawing.Color.Black
        Me.BARKOD.Properties.Appearance.Options.UseFont = True
        Me.BARKOD.Properties.Appearance.Options.UseForeColor = True
        Me.BARKOD.Properties.Appearance.Options.UseTextOptions = True
        Me.BARKOD.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Center
        Me.BARKOD.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.BARKOD.Properties.NullText = "Barkod okutunuz"
        Me.BARKOD.Properties.NullValuePrompt = "Barkod okutunuz"
        Me.BARKOD.Properties.NullValuePromptShowForEmptyValue = True
        Me.BARKOD.Size = New System.Drawing.Size(815, 50)
        Me.BARKOD.TabIndex = 2
        '
        'LOGO
        '
        Me.LOGO.AutoSize = True
        Me.LOGO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.LOGO.Location = New System.Drawing.Point(3, 0)
        Me.LOGO.Name = "LOGO"
        Me.LOGO.Size = New System.Drawing.Size(815, 300)
        Me.LOGO.TabIndex = 3
        '
        'YAZ_PANEL
        '
        Me.YAZ_PANEL.ColumnCount = 1
        Me.YAZ_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.YAZ_PANEL.Controls.Add(Me.FIYAT_AD, 0, 0)
        Me.YAZ_PANEL.Controls.Add(Me.ADET, 0, 1)
        Me.YAZ_PANEL.Controls.Add(Me.BUTON_PANEL, 0, 2)
        Me.YAZ_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.YAZ_PANEL.Enabled = False
        Me.YAZ_PANEL.Location = New System.Drawing.Point(824, 3)
        Me.YAZ_PANEL.Name = "YAZ_PANEL"
        Me.YAZ_PANEL.RowCount = 3
        Me.YAZ_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 52.0!))
        Me.YAZ_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 88.0!))
        Me.YAZ_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.YAZ_PANEL.Size = New System.Drawing.Size(346, 569)
        Me.YAZ_PANEL.TabIndex = 1
        '
        'ADET
        '
        Me.ADET.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ADET.EditValue = New Decimal(New Integer() {1, 0, 0, 0})
        Me.ADET.Location = New System.Drawing.Point(6, 55)
        Me.ADET.Margin = New System.Windows.Forms.Padding(6, 3, 6, 3)
        Me.ADET.Name = "ADET"
        Me.ADET.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.ADET.Properties.Appearance.Options.UseFont = True
        Me.ADET.Properties.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Flat
        Me.ADET.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo, "", 40, True, True, True, DevExpress.XtraEditors.ImageLocation.MiddleCenter, Nothing, New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.None), SerializableAppearanceObject13, "", Nothing, Nothing, True)})
        Me.ADET.Properties.ButtonsStyle = DevExpress.XtraEditors.Controls.BorderStyles.UltraFlat
        Me.ADET.Properties.Mask.BeepOnError = True
        Me.ADET.Properties.Mask.EditMask = "n0"
        Me.ADET.Properties.MaxValue = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.ADET.Size = New System.Drawing.Size(334, 86)
        Me.ADET.TabIndex = 3
        '
        'BUTON_PANEL
        '
        Me.BUTON_PANEL.ColumnCount = 2
        Me.BUTON_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BUTON_PANEL.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.BUTON_PANEL.Controls.Add(Me.RAFETIKET, 0, 1)
        Me.BUTON_PANEL.Controls.Add(Me.RAFETIKETYATAY, 1, 1)
        Me.BUTON_PANEL.Controls.Add(Me.URUNETIKET4LU, 0, 2)
        Me.BUTON_PANEL.Controls.Add(Me.VİZYON1, 1, 2)
        Me.BUTON_PANEL.Controls.Add(Me.VİZYON2, 0, 3)
        Me.BUTON_PANEL.Controls.Add(Me.VİZYON4, 1, 3)
        Me.BUTON_PANEL.Controls.Add(Me.VİZYON4YATAY, 0, 4)
        Me.BUTON_PANEL.Controls.Add(Me.VİZYON6, 1, 4)
        Me.BUTON_PANEL.Controls.Add(Me.TableLayoutPanel1, 0, 0)
        Me.BUTON_PANEL.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BUTON_PANEL.Location = New System.Drawing.Point(3, 143)
        Me.BUTON_PANEL.Name = "BUTON_PANEL"
        Me.BUTON_PANEL.RowCount = 5
        Me.BUTON_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 240.0!))
        Me.BUTON_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00062!))
        Me.BUTON_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00063!))
        Me.BUTON_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 24.99813!))
        Me.BUTON_PANEL.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.00063!))
        Me.BUTON_PANEL.Size = New System.Drawing.Size(340, 423)
        Me.BUTON_PANEL.TabIndex = 4
        '
        'RAFETIKETYATAY
        '
        Me.RAFETIKETYATAY.BackColor = System.Drawing.Color.CornflowerBlue
        Me.RAFETIKETYATAY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RAFETIKETYATAY.FlatAppearance.BorderSize = 0
        Me.RAFETIKETYATAY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RAFETIKETYATAY.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.RAFETIKETYATAY.ForeColor = System.Drawing.Color.White
        Me.RAFETIKETYATAY.Location = New System.Drawing.Point(172, 242)
        Me.RAFETIKETYATAY.Margin = New System.Windows.Forms.Padding(2)
        Me.RAFETIKETYATAY.Name = "RAFETIKETYATAY"
        Me.RAFETIKETYATAY.Size = New System.Drawing.Size(166, 41)
        Me.RAFETIKETYATAY.TabIndex = 2
        Me.RAFETIKETYATAY.Tag = "28"
        Me.RAFETIKETYATAY.Text = "Raf etiketi yatay"
        Me.RAFETIKETYATAY.UseVisualStyleBackColor = False
        '
        'URUNETIKET4LU
        '
        Me.URUNETIKET4LU.BackColor = System.Drawing.Color.CornflowerBlue
        Me.URUNETIKET4LU.Dock = System.Windows.Forms.DockStyle.Fill
        Me.URUNETIKET4LU.FlatAppearance.BorderSize = 0
        Me.URUNETIKET4LU.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.URUNETIKET4LU.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.URUNETIKET4LU.ForeColor = System.Drawing.Color.White
        Me.URUNETIKET4LU.Location = New System.Drawing.Point(2, 287)
        Me.URUNETIKET4LU.Margin = New System.Windows.Forms.Padding(2)
        Me.URUNETIKET4LU.Name = "URUNETIKET4LU"
        Me.URUNETIKET4LU.Size = New System.Drawing.Size(166, 41)
        Me.URUNETIKET4LU.TabIndex = 3
        Me.URUNETIKET4LU.Tag = "29"
        Me.URUNETIKET4LU.Text = "4'lü ürün etiketi"
        Me.URUNETIKET4LU.UseVisualStyleBackColor = False
        '
        'VİZYON1
        '
        Me.VİZYON1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.VİZYON1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VİZYON1.FlatAppearance.BorderSize = 0
        Me.VİZYON1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VİZYON1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.VİZYON1.ForeColor = System.Drawing.Color.White
        Me.VİZYON1.Location = New System.Drawing.Point(172, 287)
        Me.VİZYON1.Margin = New System.Windows.Forms.Padding(2)
        Me.VİZYON1.Name = "VİZYON1"
        Me.VİZYON1.Size = New System.Drawing.Size(166, 41)
        Me.VİZYON1.TabIndex = 4
        Me.VİZYON1.Tag = "30"
        Me.VİZYON1.Text = "Vizyon 1"
        Me.VİZYON1.UseVisualStyleBackColor = False
        '
        'VİZYON2
        '
        Me.VİZYON2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.VİZYON2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VİZYON2.FlatAppearance.BorderSize = 0
        Me.VİZYON2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VİZYON2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.VİZYON2.ForeColor = System.Drawing.Color.White
        Me.VİZYON2.Location = New System.Drawing.Point(2, 332)
        Me.VİZYON2.Margin = New System.Windows.Forms.Padding(2)
        Me.VİZYON2.Name = "VİZYON2"
        Me.VİZYON2.Size = New System.Drawing.Size(166, 41)
        Me.VİZYON2.TabIndex = 5
        Me.VİZYON2.Tag = "31"
        Me.VİZYON2.Text = "Vizyon 2"
        Me.VİZYON2.UseVisualStyleBackColor = False
        '
        'VİZYON4
        '
        Me.VİZYON4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.VİZYON4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VİZYON4.FlatAppearance.BorderSize = 0
        Me.VİZYON4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VİZYON4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.VİZYON4.ForeColor = System.Drawing.Color.White
        Me.VİZYON4.Location = New System.Drawing.Point(172, 332)
        Me.VİZYON4.Margin = New System.Windows.Forms.Padding(2)
        Me.VİZYON4.Name = "VİZYON4"
        Me.VİZYON4.Size = New System.Drawing.Size(166, 41)
        Me.VİZYON4.TabIndex = 6
        Me.VİZYON4.Tag = "32"
        Me.VİZYON4.Text = "Vizyon 4"
        Me.VİZYON4.UseVisualStyleBackColor = False
        '
        'VİZYON4YATAY
        '
        Me.VİZYON4YATAY.BackColor = System.Drawing.Color.CornflowerBlue
        Me.VİZYON4YATAY.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VİZYON4YATAY.FlatAppearance.BorderSize = 0
        Me.VİZYON4YATAY.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VİZYON4YATAY.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.VİZYON4YATAY.ForeColor = System.Drawing.Color.White
        Me.VİZYON4YATAY.Location = New System.Drawing.Point(2, 377)
        Me.VİZYON4YATAY.Margin = New System.Windows.Forms.Padding(2)
        Me.VİZYON4YATAY.Name = "VİZYON4YATAY"
        Me.VİZYON4YATAY.Size = New System.Drawing.Size(166, 44)
        Me.VİZYON4YATAY.TabIndex = 7
        Me.VİZYON4YATAY.Tag = "33"
        Me.VİZYON4YATAY.Text = "Vizyon 4 yatay"
        Me.VİZYON4YATAY.UseVisualStyleBackColor = False
        '
        'VİZYON6
        '
        Me.VİZYON6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.VİZYON6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VİZYON6.FlatAppearance.BorderSize = 0
        Me.VİZYON6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.VİZYON6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.VİZYON6.ForeColor = System.Drawing.Color.White
        Me.VİZYON6.Location = New System.Drawing.Point(172, 377)
        Me.VİZYON6.Margin = New System.Windows.Forms.Padding(2)
        Me.VİZYON6.Name = "VİZYON6"
        Me.VİZYON6.Size = New System.Drawing.Size(166, 44)
        Me.VİZYON6.TabIndex = 8
        Me.VİZYON6.Tag = "34"
        Me.VİZYON6.Text = "Vizyon 6"
        Me.VİZYON6.UseVisualStyleBackColor = False
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.BUTON_PANEL.SetColumnSpan(Me.TableLayoutPanel1, 2)
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.R1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.R2, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.R3, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.R4, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.R5, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.R6, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.R7, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.R8, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.R9, 2, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.R0, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.C, 1, 3)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 4
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(340, 240)
        Me.TableLayoutPanel1.TabIndex = 9
        '
        'R1
        '
        Me.R1.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R1.FlatAppearance.BorderSize = 0
        Me.R1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R1.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R1.ForeColor = System.Drawing.Color.White
        Me.R1.Location = New System.Drawing.Point(2, 2)
        Me.R1.Margin = New System.Windows.Forms.Padding(2)
        Me.R1.Name = "R1"
        Me.R1.Size = New System.Drawing.Size(109, 56)
        Me.R1.TabIndex = 0
        Me.R1.Text = "1"
        Me.R1.UseVisualStyleBackColor = False
        '
        'R2
        '
        Me.R2.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R2.FlatAppearance.BorderSize = 0
        Me.R2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R2.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R2.ForeColor = System.Drawing.Color.White
        Me.R2.Location = New System.Drawing.Point(115, 2)
        Me.R2.Margin = New System.Windows.Forms.Padding(2)
        Me.R2.Name = "R2"
        Me.R2.Size = New System.Drawing.Size(109, 56)
        Me.R2.TabIndex = 1
        Me.R2.Text = "2"
        Me.R2.UseVisualStyleBackColor = False
        '
        'R3
        '
        Me.R3.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R3.FlatAppearance.BorderSize = 0
        Me.R3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R3.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R3.ForeColor = System.Drawing.Color.White
        Me.R3.Location = New System.Drawing.Point(228, 2)
        Me.R3.Margin = New System.Windows.Forms.Padding(2)
        Me.R3.Name = "R3"
        Me.R3.Size = New System.Drawing.Size(110, 56)
        Me.R3.TabIndex = 2
        Me.R3.Text = "3"
        Me.R3.UseVisualStyleBackColor = False
        '
        'R4
        '
        Me.R4.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R4.FlatAppearance.BorderSize = 0
        Me.R4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R4.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R4.ForeColor = System.Drawing.Color.White
        Me.R4.Location = New System.Drawing.Point(2, 62)
        Me.R4.Margin = New System.Windows.Forms.Padding(2)
        Me.R4.Name = "R4"
        Me.R4.Size = New System.Drawing.Size(109, 56)
        Me.R4.TabIndex = 3
        Me.R4.Text = "4"
        Me.R4.UseVisualStyleBackColor = False
        '
        'R5
        '
        Me.R5.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R5.FlatAppearance.BorderSize = 0
        Me.R5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R5.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R5.ForeColor = System.Drawing.Color.White
        Me.R5.Location = New System.Drawing.Point(115, 62)
        Me.R5.Margin = New System.Windows.Forms.Padding(2)
        Me.R5.Name = "R5"
        Me.R5.Size = New System.Drawing.Size(109, 56)
        Me.R5.TabIndex = 4
        Me.R5.Text = "5"
        Me.R5.UseVisualStyleBackColor = False
        '
        'R6
        '
        Me.R6.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R6.FlatAppearance.BorderSize = 0
        Me.R6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R6.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R6.ForeColor = System.Drawing.Color.White
        Me.R6.Location = New System.Drawing.Point(228, 62)
        Me.R6.Margin = New System.Windows.Forms.Padding(2)
        Me.R6.Name = "R6"
        Me.R6.Size = New System.Drawing.Size(110, 56)
        Me.R6.TabIndex = 5
        Me.R6.Text = "6"
        Me.R6.UseVisualStyleBackColor = False
        '
        'R7
        '
        Me.R7.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R7.FlatAppearance.BorderSize = 0
        Me.R7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R7.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R7.ForeColor = System.Drawing.Color.White
        Me.R7.Location = New System.Drawing.Point(2, 122)
        Me.R7.Margin = New System.Windows.Forms.Padding(2)
        Me.R7.Name = "R7"
        Me.R7.Size = New System.Drawing.Size(109, 56)
        Me.R7.TabIndex = 6
        Me.R7.Text = "7"
        Me.R7.UseVisualStyleBackColor = False
        '
        'R8
        '
        Me.R8.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R8.FlatAppearance.BorderSize = 0
        Me.R8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R8.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R8.ForeColor = System.Drawing.Color.White
        Me.R8.Location = New System.Drawing.Point(115, 122)
        Me.R8.Margin = New System.Windows.Forms.Padding(2)
        Me.R8.Name = "R8"
        Me.R8.Size = New System.Drawing.Size(109, 56)
        Me.R8.TabIndex = 7
        Me.R8.Text = "8"
        Me.R8.UseVisualStyleBackColor = False
        '
        'R9
        '
        Me.R9.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R9.FlatAppearance.BorderSize = 0
        Me.R9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R9.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R9.ForeColor = System.Drawing.Color.White
        Me.R9.Location = New System.Drawing.Point(228, 122)
        Me.R9.Margin = New System.Windows.Forms.Padding(2)
        Me.R9.Name = "R9"
        Me.R9.Size = New System.Drawing.Size(110, 56)
        Me.R9.TabIndex = 8
        Me.R9.Text = "9"
        Me.R9.UseVisualStyleBackColor = False
        '
        'R0
        '
        Me.R0.BackColor = System.Drawing.Color.CornflowerBlue
        Me.R0.Dock = System.Windows.Forms.DockStyle.Fill
        Me.R0.FlatAppearance.BorderSize = 0
        Me.R0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.R0.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.R0.ForeColor = System.Drawing.Color.White
        Me.R0.Location = New System.Drawing.Point(2, 182)
        Me.R0.Margin = New System.Windows.Forms.Padding(2)
        Me.R0.Name = "R0"
        Me.R0.Size = New System.Drawing.Size(109, 56)
        Me.R0.TabIndex = 9
        Me.R0.Text = "0"
        Me.R0.UseVisualStyleBackColor = False
        '
        'C
        '
        Me.C.BackColor = System.Drawing.Color.CornflowerBlue
        Me.TableLayoutPanel1.SetColumnSpan(Me.C, 2)
        Me.C.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C.FlatAppearance.BorderSize = 0
        Me.C.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.C.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.C.ForeColor = System.Drawing.Color.White
        Me.C.Location = New System.Drawing.Point(115, 182)
        Me.C.Margin = New System.Windows.Forms.Padding(2)
        Me.C.Name = "C"
        Me.C.Size = New System.Drawing.Size(223, 56)
        Me.C.TabIndex = 10
        Me.C.Text = "C"
        Me.C.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 30000
        '
        'FiyatGor
        '
        Me.Appearance.BackColor = System.Drawing.Color.White
        Me.Appearance.Options.UseBackColor = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1173, 575)
        Me.Controls.Add(Me.ANA_PANEL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FiyatGor"
        Me.Text = "Fiyat Gor"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.FIYAT_AD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ANA_PANEL.ResumeLayout(False)
        Me.SAG_BUTTON.ResumeLayout(False)
        Me.SAG_BUTTON.PerformLayout()
        Me.GOSTER_PANEL.ResumeLayout(False)
        Me.GOSTER_PANEL.PerformLayout()
        CType(Me.BARKOD.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.YAZ_PANEL.ResumeLayout(False)
        CType(Me.ADET.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.BUTON_PANEL.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents RAFETIKET As Button
    Friend WithEvents FIYAT_AD As DevExpress.XtraEditors.LookUpEdit
    Friend WithEvents ANA_PANEL As TableLayoutPanel
    Friend WithEvents SAG_BUTTON As TableLayoutPanel
    Friend WithEvents YAZ_PANEL As TableLayoutPanel
    Friend WithEvents ADET As DevExpress.XtraEditors.SpinEdit
    Friend WithEvents BUTON_PANEL As TableLayoutPanel
    Friend WithEvents RAFETIKETYATAY As Button
    Friend WithEvents URUNETIKET4LU As Button
    Friend WithEvents VİZYON1 As Button
    Friend WithEvents VİZYON2 As Button
    Friend WithEvents VİZYON4 As Button
    Friend WithEvents VİZYON4YATAY As Button
    Friend WithEvents VİZYON6 As Button
    Friend WithEvents GOSTER_PANEL As TableLayoutPanel
    Friend WithEvents BARKODU As Label
    Friend WithEvents ADI As Label
    Friend WithEvents BARKOD As DevExpress.XtraEditors.TextEdit
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents R1 As Button
    Friend WithEvents R2 As Button
    Friend WithEvents R3 As Button
    Friend WithEvents R4 As Button
    Friend WithEvents R5 As Button
    Friend WithEvents R6 As Button
    Friend WithEvents R7 As Button
    Friend WithEvents R8 As Button
    Friend WithEvents R9 As Button
    Friend WithEvents R0 As Button
    Friend WithEvents C As Button
    Friend WithEvents LOGO As Label
    Friend WithEvents Timer1 As Timer
    Friend WithEvents FIYAT As DevExpress.XtraEditors.LabelControl
End Class
