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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.GepkocsiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdatlapToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TankolasokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtvonalakToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatisztikaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OsszesitoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrafikonToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GyorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TovabbiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EszkozokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerkepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GyorshajtasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeallitasokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SoforokToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UtvonalBeallitasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MentesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FrissitesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripComboBox2 = New System.Windows.Forms.ToolStripComboBox()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Tankolás1 = New System.Windows.Forms.TabPage()
        Me.Tankolás2 = New System.Windows.Forms.TabPage()
        Me.Szerviz = New System.Windows.Forms.TabPage()
        Me.Utvonal = New System.Windows.Forms.TabPage()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridView3 = New System.Windows.Forms.DataGridView()
        Me.DataGridView2 = New System.Windows.Forms.DataGridView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TextBox46 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.TextBox12 = New System.Windows.Forms.TextBox()
        Me.TextBox19 = New System.Windows.Forms.TextBox()
        Me.TextBox20 = New System.Windows.Forms.TextBox()
        Me.TextBox21 = New System.Windows.Forms.TextBox()
        Me.TextBox22 = New System.Windows.Forms.TextBox()
        Me.TextBox32 = New System.Windows.Forms.TextBox()
        Me.TextBox37 = New System.Windows.Forms.TextBox()
        Me.TextBox36 = New System.Windows.Forms.TextBox()
        Me.TextBox33 = New System.Windows.Forms.TextBox()
        Me.TextBox34 = New System.Windows.Forms.TextBox()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.TextBox35 = New System.Windows.Forms.TextBox()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.ComboBox11 = New System.Windows.Forms.ComboBox()
        Me.TextBox25 = New System.Windows.Forms.TextBox()
        Me.TextBox40 = New System.Windows.Forms.TextBox()
        Me.TextBox41 = New System.Windows.Forms.TextBox()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GepkocsiToolStripMenuItem, Me.StatisztikaToolStripMenuItem, Me.EszkozokToolStripMenuItem, Me.BeallitasokToolStripMenuItem, Me.ToolStripComboBox2})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(794, 27)
        '
        'GepkocsiToolStripMenuItem
        '
        Me.GepkocsiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AdatlapToolStripMenuItem, Me.TankolasokToolStripMenuItem, Me.UtvonalakToolStripMenuItem})
        Me.GepkocsiToolStripMenuItem.Name = "GepkocsiToolStripMenuItem"
        Me.GepkocsiToolStripMenuItem.Text = "Gépkocsi"
        '
        'AdatlapToolStripMenuItem
        '
        Me.AdatlapToolStripMenuItem.Name = "AdatlapToolStripMenuItem"
        Me.AdatlapToolStripMenuItem.Text = "Adatlap"
        '
        'TankolasokToolStripMenuItem
        '
        Me.TankolasokToolStripMenuItem.Name = "TankolasokToolStripMenuItem"
        Me.TankolasokToolStripMenuItem.Text = "Tankolások módosítása"
        '
        'UtvonalakToolStripMenuItem
        '
        Me.UtvonalakToolStripMenuItem.Name = "UtvonalakToolStripMenuItem"
        Me.UtvonalakToolStripMenuItem.Text = "Útvonalak módosítása"
        '
        'StatisztikaToolStripMenuItem
        '
        Me.StatisztikaToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OsszesitoToolStripMenuItem, Me.GrafikonToolStripMenuItem, Me.GyorsToolStripMenuItem, Me.TovabbiToolStripMenuItem})
        Me.StatisztikaToolStripMenuItem.Name = "StatisztikaToolStripMenuItem"
        Me.StatisztikaToolStripMenuItem.Text = "Statisztika"
        '
        'OsszesitoToolStripMenuItem
        '
        Me.OsszesitoToolStripMenuItem.Name = "OsszesitoToolStripMenuItem"
        Me.OsszesitoToolStripMenuItem.Text = "Összesítő táblázat"
        '
        'GrafikonToolStripMenuItem
        '
        Me.GrafikonToolStripMenuItem.Name = "GrafikonToolStripMenuItem"
        Me.GrafikonToolStripMenuItem.Text = "Grafikonok"
        '
        'GyorsToolStripMenuItem
        '
        Me.GyorsToolStripMenuItem.Name = "GyorsToolStripMenuItem"
        Me.GyorsToolStripMenuItem.Text = "Gyors áttekintés"
        '
        'TovabbiToolStripMenuItem
        '
        Me.TovabbiToolStripMenuItem.Name = "TovabbiToolStripMenuItem"
        Me.TovabbiToolStripMenuItem.Text = "További statisztika"
        '
        'EszkozokToolStripMenuItem
        '
        Me.EszkozokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TerkepToolStripMenuItem, Me.GyorshajtasToolStripMenuItem})
        Me.EszkozokToolStripMenuItem.Name = "EszkozokToolStripMenuItem"
        Me.EszkozokToolStripMenuItem.Text = "Eszközök"
        '
        'TerkepToolStripMenuItem
        '
        Me.TerkepToolStripMenuItem.Name = "TerkepToolStripMenuItem"
        Me.TerkepToolStripMenuItem.Text = "Térkép"
        '
        'GyorshajtasToolStripMenuItem
        '
        Me.GyorshajtasToolStripMenuItem.Name = "GyorshajtasToolStripMenuItem"
        Me.GyorshajtasToolStripMenuItem.Text = "Gyorshajtási bírság"
        '
        'BeallitasokToolStripMenuItem
        '
        Me.BeallitasokToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SoforokToolStripMenuItem, Me.UtvonalBeallitasToolStripMenuItem, Me.MentesToolStripMenuItem, Me.FrissitesToolStripMenuItem})
        Me.BeallitasokToolStripMenuItem.Name = "BeallitasokToolStripMenuItem"
        Me.BeallitasokToolStripMenuItem.Text = "Beállítások"
        '
        'SoforokToolStripMenuItem
        '
        Me.SoforokToolStripMenuItem.Name = "SoforokToolStripMenuItem"
        Me.SoforokToolStripMenuItem.Text = "Sofőrök"
        '
        'UtvonalBeallitasToolStripMenuItem
        '
        Me.UtvonalBeallitasToolStripMenuItem.Name = "UtvonalBeallitasToolStripMenuItem"
        Me.UtvonalBeallitasToolStripMenuItem.Text = "Útvonalak"
        '
        'MentesToolStripMenuItem
        '
        Me.MentesToolStripMenuItem.Name = "MentesToolStripMenuItem"
        Me.MentesToolStripMenuItem.Text = "Biztonsági mentés"
        '
        'FrissitesToolStripMenuItem
        '
        Me.FrissitesToolStripMenuItem.Name = "FrissitesToolStripMenuItem"
        Me.FrissitesToolStripMenuItem.Text = "Frissítés keresése"
        '
        'ToolStripComboBox2
        '
        Me.ToolStripComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ToolStripComboBox2.Name = "ToolStripComboBox2"
        Me.ToolStripComboBox2.Size = New System.Drawing.Size(100, 23)
        Me.ToolStripComboBox2.ToolTipText = "Adatok alapja (év)"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.Location = New System.Drawing.Point(142, 33)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(150, 21)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.TextBox46)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.TextBox2)
        Me.GroupBox1.Controls.Add(Me.TextBox4)
        Me.GroupBox1.Controls.Add(Me.TextBox10)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 62)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(380, 156)
        Me.GroupBox1.Text = "Alapadatok"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label9)
        Me.GroupBox2.Controls.Add(Me.TextBox7)
        Me.GroupBox2.Controls.Add(Me.TextBox6)
        Me.GroupBox2.Controls.Add(Me.TextBox9)
        Me.GroupBox2.Location = New System.Drawing.Point(400, 62)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(382, 156)
        Me.GroupBox2.Text = "Esedékes"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.Label14)
        Me.GroupBox3.Controls.Add(Me.Label38)
        Me.GroupBox3.Controls.Add(Me.Label43)
        Me.GroupBox3.Controls.Add(Me.Label42)
        Me.GroupBox3.Controls.Add(Me.Label39)
        Me.GroupBox3.Controls.Add(Me.Label40)
        Me.GroupBox3.Controls.Add(Me.Label15)
        Me.GroupBox3.Controls.Add(Me.Label41)
        Me.GroupBox3.Controls.Add(Me.TextBox12)
        Me.GroupBox3.Controls.Add(Me.TextBox19)
        Me.GroupBox3.Controls.Add(Me.TextBox20)
        Me.GroupBox3.Controls.Add(Me.TextBox21)
        Me.GroupBox3.Controls.Add(Me.TextBox22)
        Me.GroupBox3.Controls.Add(Me.TextBox32)
        Me.GroupBox3.Controls.Add(Me.TextBox37)
        Me.GroupBox3.Controls.Add(Me.TextBox36)
        Me.GroupBox3.Controls.Add(Me.TextBox33)
        Me.GroupBox3.Controls.Add(Me.TextBox34)
        Me.GroupBox3.Controls.Add(Me.TextBox23)
        Me.GroupBox3.Controls.Add(Me.TextBox35)
        Me.GroupBox3.Location = New System.Drawing.Point(12, 224)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(770, 156)
        Me.GroupBox3.Text = "Statisztika"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Tankolás1)
        Me.TabControl1.Controls.Add(Me.Tankolás2)
        Me.TabControl1.Controls.Add(Me.Szerviz)
        Me.TabControl1.Controls.Add(Me.Utvonal)
        Me.TabControl1.Location = New System.Drawing.Point(12, 386)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(770, 250)
        '
        'Tankolás1
        '
        Me.Tankolás1.Controls.Add(Me.DataGridView1)
        Me.Tankolás1.Controls.Add(Me.Label16)
        Me.Tankolás1.Controls.Add(Me.Label17)
        Me.Tankolás1.Controls.Add(Me.ComboBox4)
        Me.Tankolás1.Controls.Add(Me.ComboBox7)
        Me.Tankolás1.Location = New System.Drawing.Point(4, 22)
        Me.Tankolás1.Name = "Tankolás1"
        Me.Tankolás1.Size = New System.Drawing.Size(762, 224)
        Me.Tankolás1.Text = "Tankolás"
        Me.Tankolás1.UseVisualStyleBackColor = True
        '
        'Tankolás2
        '
        Me.Tankolás2.Controls.Add(Me.DataGridView3)
        Me.Tankolás2.Controls.Add(Me.Label18)
        Me.Tankolás2.Controls.Add(Me.ComboBox8)
        Me.Tankolás2.Location = New System.Drawing.Point(4, 22)
        Me.Tankolás2.Name = "Tankolás2"
        Me.Tankolás2.Size = New System.Drawing.Size(762, 224)
        Me.Tankolás2.Text = "Másodlagos üzemanyag"
        Me.Tankolás2.UseVisualStyleBackColor = True
        '
        'Szerviz
        '
        Me.Szerviz.Controls.Add(Me.DataGridView2)
        Me.Szerviz.Location = New System.Drawing.Point(4, 22)
        Me.Szerviz.Name = "Szerviz"
        Me.Szerviz.Size = New System.Drawing.Size(762, 224)
        Me.Szerviz.Text = "Szerviz"
        Me.Szerviz.UseVisualStyleBackColor = True
        '
        'Utvonal
        '
        Me.Utvonal.Controls.Add(Me.Label19)
        Me.Utvonal.Controls.Add(Me.Label20)
        Me.Utvonal.Controls.Add(Me.Label21)
        Me.Utvonal.Controls.Add(Me.Label22)
        Me.Utvonal.Controls.Add(Me.Label23)
        Me.Utvonal.Controls.Add(Me.Label24)
        Me.Utvonal.Controls.Add(Me.ComboBox9)
        Me.Utvonal.Controls.Add(Me.ComboBox10)
        Me.Utvonal.Controls.Add(Me.ComboBox11)
        Me.Utvonal.Controls.Add(Me.TextBox25)
        Me.Utvonal.Controls.Add(Me.TextBox40)
        Me.Utvonal.Controls.Add(Me.TextBox41)
        Me.Utvonal.Controls.Add(Me.Button19)
        Me.Utvonal.Controls.Add(Me.Button21)
        Me.Utvonal.Location = New System.Drawing.Point(4, 22)
        Me.Utvonal.Name = "Utvonal"
        Me.Utvonal.Size = New System.Drawing.Size(762, 224)
        Me.Utvonal.Text = "Útvonalak"
        Me.Utvonal.UseVisualStyleBackColor = True
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Location = New System.Drawing.Point(6, 36)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.Size = New System.Drawing.Size(750, 182)
        '
        'DataGridView3
        '
        Me.DataGridView3.AllowUserToAddRows = False
        Me.DataGridView3.AllowUserToDeleteRows = False
        Me.DataGridView3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView3.Location = New System.Drawing.Point(6, 36)
        Me.DataGridView3.Name = "DataGridView3"
        Me.DataGridView3.ReadOnly = True
        Me.DataGridView3.Size = New System.Drawing.Size(750, 182)
        '
        'DataGridView2
        '
        Me.DataGridView2.AllowUserToAddRows = False
        Me.DataGridView2.AllowUserToDeleteRows = False
        Me.DataGridView2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView2.Location = New System.Drawing.Point(6, 6)
        Me.DataGridView2.Name = "DataGridView2"
        Me.DataGridView2.ReadOnly = True
        Me.DataGridView2.Size = New System.Drawing.Size(750, 212)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 36)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Gépkocsi:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Rendszám:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(10, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Gyártó:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Típus:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 100)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Gyártva:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(10, 126)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Vezérműszíj csere:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 22)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Műszaki vizsga:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Olajcsere:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(10, 74)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Vezérműszíj csere:"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(10, 22)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Tankolások száma:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(10, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Tankolt mennyiség:"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(10, 74)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Megtett táv:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(10, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Üzemanyag költség:"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(10, 126)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Átlagfogyasztás:"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(270, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Tankolások száma:"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(270, 48)
        Me.Label43.Name = "Label43"
        Me.Label43.Text = "Tankolt mennyiség:"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(270, 74)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Megtett táv:"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(270, 100)
        Me.Label39.Name = "Label39"
        Me.Label39.Text = "Üzemanyag költség:"
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(270, 126)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "Átlagfogyasztás:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(530, 22)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Szervizköltség:"
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(530, 48)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Össz. üzemanyag:"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 9)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Sofőrök:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(250, 9)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Sofőrlista:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(6, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Sofőrlista:"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 12)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Sofőr:"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 40)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Kiindulás:"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(6, 68)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Úticél:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(300, 12)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Megtett km:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(300, 40)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Költség:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(300, 68)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Megjegyzés:"
        '
        'TextBox46
        '
        Me.TextBox46.ReadOnly = True
        Me.TextBox46.Location = New System.Drawing.Point(140, 19)
        Me.TextBox46.Name = "TextBox46"
        Me.TextBox46.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox1
        '
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Location = New System.Drawing.Point(140, 45)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox2
        '
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Location = New System.Drawing.Point(140, 71)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox4
        '
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Location = New System.Drawing.Point(140, 97)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox10
        '
        Me.TextBox10.ReadOnly = True
        Me.TextBox10.Location = New System.Drawing.Point(140, 123)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox7
        '
        Me.TextBox7.ReadOnly = True
        Me.TextBox7.Location = New System.Drawing.Point(140, 19)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox6
        '
        Me.TextBox6.ReadOnly = True
        Me.TextBox6.Location = New System.Drawing.Point(140, 45)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox9
        '
        Me.TextBox9.ReadOnly = True
        Me.TextBox9.Location = New System.Drawing.Point(140, 71)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox12
        '
        Me.TextBox12.ReadOnly = True
        Me.TextBox12.Location = New System.Drawing.Point(140, 19)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox19
        '
        Me.TextBox19.ReadOnly = True
        Me.TextBox19.Location = New System.Drawing.Point(140, 45)
        Me.TextBox19.Name = "TextBox19"
        Me.TextBox19.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox20
        '
        Me.TextBox20.ReadOnly = True
        Me.TextBox20.Location = New System.Drawing.Point(140, 71)
        Me.TextBox20.Name = "TextBox20"
        Me.TextBox20.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox21
        '
        Me.TextBox21.ReadOnly = True
        Me.TextBox21.Location = New System.Drawing.Point(140, 97)
        Me.TextBox21.Name = "TextBox21"
        Me.TextBox21.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox22
        '
        Me.TextBox22.ReadOnly = True
        Me.TextBox22.Location = New System.Drawing.Point(140, 123)
        Me.TextBox22.Name = "TextBox22"
        Me.TextBox22.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox32
        '
        Me.TextBox32.ReadOnly = True
        Me.TextBox32.Location = New System.Drawing.Point(400, 19)
        Me.TextBox32.Name = "TextBox32"
        Me.TextBox32.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox37
        '
        Me.TextBox37.ReadOnly = True
        Me.TextBox37.Location = New System.Drawing.Point(400, 45)
        Me.TextBox37.Name = "TextBox37"
        Me.TextBox37.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox36
        '
        Me.TextBox36.ReadOnly = True
        Me.TextBox36.Location = New System.Drawing.Point(400, 71)
        Me.TextBox36.Name = "TextBox36"
        Me.TextBox36.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox33
        '
        Me.TextBox33.ReadOnly = True
        Me.TextBox33.Location = New System.Drawing.Point(400, 97)
        Me.TextBox33.Name = "TextBox33"
        Me.TextBox33.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox34
        '
        Me.TextBox34.ReadOnly = True
        Me.TextBox34.Location = New System.Drawing.Point(400, 123)
        Me.TextBox34.Name = "TextBox34"
        Me.TextBox34.Size = New System.Drawing.Size(120, 20)
        '
        'TextBox23
        '
        Me.TextBox23.ReadOnly = True
        Me.TextBox23.Location = New System.Drawing.Point(660, 19)
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(100, 20)
        '
        'TextBox35
        '
        Me.TextBox35.ReadOnly = True
        Me.TextBox35.Location = New System.Drawing.Point(660, 45)
        Me.TextBox35.Name = "TextBox35"
        Me.TextBox35.Size = New System.Drawing.Size(100, 20)
        '
        'ComboBox4
        '
        Me.ComboBox4.Location = New System.Drawing.Point(76, 6)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(150, 20)
        '
        'ComboBox7
        '
        Me.ComboBox7.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox7.Location = New System.Drawing.Point(330, 6)
        Me.ComboBox7.Name = "ComboBox7"
        Me.ComboBox7.Size = New System.Drawing.Size(150, 20)
        '
        'ComboBox8
        '
        Me.ComboBox8.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox8.Location = New System.Drawing.Point(76, 6)
        Me.ComboBox8.Name = "ComboBox8"
        Me.ComboBox8.Size = New System.Drawing.Size(150, 20)
        '
        'ComboBox9
        '
        Me.ComboBox9.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox9.Location = New System.Drawing.Point(96, 9)
        Me.ComboBox9.Name = "ComboBox9"
        Me.ComboBox9.Size = New System.Drawing.Size(150, 20)
        '
        'ComboBox10
        '
        Me.ComboBox10.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox10.Location = New System.Drawing.Point(96, 37)
        Me.ComboBox10.Name = "ComboBox10"
        Me.ComboBox10.Size = New System.Drawing.Size(150, 20)
        '
        'ComboBox11
        '
        Me.ComboBox11.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox11.Location = New System.Drawing.Point(96, 65)
        Me.ComboBox11.Name = "ComboBox11"
        Me.ComboBox11.Size = New System.Drawing.Size(150, 20)
        '
        'TextBox25
        '
        Me.TextBox25.Location = New System.Drawing.Point(390, 9)
        Me.TextBox25.Name = "TextBox25"
        Me.TextBox25.Size = New System.Drawing.Size(100, 20)
        '
        'TextBox40
        '
        Me.TextBox40.Location = New System.Drawing.Point(390, 37)
        Me.TextBox40.Name = "TextBox40"
        Me.TextBox40.Size = New System.Drawing.Size(100, 20)
        '
        'TextBox41
        '
        Me.TextBox41.Location = New System.Drawing.Point(390, 65)
        Me.TextBox41.Name = "TextBox41"
        Me.TextBox41.Size = New System.Drawing.Size(100, 20)
        '
        'Button19
        '
        Me.Button19.Location = New System.Drawing.Point(96, 110)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(150, 24)
        Me.Button19.Text = "Útvonalak módosítása"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.Location = New System.Drawing.Point(96, 140)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(150, 24)
        Me.Button21.Text = "Útvonal törlése"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 646)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "CarMonitor"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents GepkocsiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdatlapToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TankolasokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtvonalakToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatisztikaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OsszesitoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GrafikonToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GyorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TovabbiToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EszkozokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TerkepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GyorshajtasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeallitasokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SoforokToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UtvonalBeallitasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MentesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrissitesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox2 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Tankolás1 As System.Windows.Forms.TabPage
    Friend WithEvents Tankolás2 As System.Windows.Forms.TabPage
    Friend WithEvents Szerviz As System.Windows.Forms.TabPage
    Friend WithEvents Utvonal As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView3 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridView2 As System.Windows.Forms.DataGridView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents TextBox46 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox10 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox7 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox6 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox9 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox12 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox19 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox20 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox21 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox22 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox32 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox37 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox36 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox33 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox34 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox35 As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox4 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox7 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox8 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox9 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox10 As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox11 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox25 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox40 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox41 As System.Windows.Forms.TextBox
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button21 As System.Windows.Forms.Button
End Class
