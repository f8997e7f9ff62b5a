Imports System.Drawing.Text
Imports System.Net.WebRequestMethods
Imports System.Security.Permissions
Imports Microsoft.WindowsAPICodePack
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports File = System.IO.File
Imports System.Drawing

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.MessageTextBox2.TabIndex = 67
        Me.MessageTextBox2.TabStop = False
        Me.MessageTextBox2.Text = "The name and version of each installed FITS4Win2 component is displayed here."
        Me.MessageTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ShortRegName.AutoSize = True
        Me.ShortRegName.BackColor = System.Drawing.Color.DimGray
        Me.ShortRegName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ShortRegName.ForeColor = System.Drawing.Color.White
        Me.ShortRegName.Location = New System.Drawing.Point(6, 21)
        Me.ShortRegName.Name = "ShortRegName"
        Me.ShortRegName.Size = New System.Drawing.Size(125, 13)
        Me.ShortRegName.TabIndex = 10
        Me.ShortRegName.Text = "and is not registered"
        Me.ShortRegName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.shortInstallName.AutoSize = True
        Me.shortInstallName.BackColor = System.Drawing.Color.DimGray
        Me.shortInstallName.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.shortInstallName.ForeColor = System.Drawing.Color.White
        Me.shortInstallName.Location = New System.Drawing.Point(88, 7)
        Me.shortInstallName.Name = "shortInstallName"
        Me.shortInstallName.Size = New System.Drawing.Size(89, 13)
        Me.shortInstallName.TabIndex = 29
        Me.shortInstallName.Text = "is not installed"
        Me.shortInstallName.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.AboutDescLabel.AutoSize = True
        Me.AboutDescLabel.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AboutDescLabel.ForeColor = System.Drawing.Color.White
        Me.AboutDescLabel.Location = New System.Drawing.Point(6, 5)
        Me.AboutDescLabel.Name = "AboutDescLabel"
        Me.AboutDescLabel.Size = New System.Drawing.Size(88, 16)
        Me.AboutDescLabel.TabIndex = 8
        Me.AboutDescLabel.Text = "FITS4Win2 "
        Me.CopyrightTB.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CopyrightTB.BackColor = System.Drawing.Color.DimGray
        Me.CopyrightTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CopyrightTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CopyrightTB.ForeColor = System.Drawing.Color.White
        Me.CopyrightTB.Location = New System.Drawing.Point(372, 7)
        Me.CopyrightTB.Name = "CopyrightTB"
        Me.CopyrightTB.Size = New System.Drawing.Size(482, 14)
        Me.CopyrightTB.TabIndex = 25
        Me.CopyrightTB.Text = "© Sample Author / Sample Studio. 1997-"
        Me.CopyrightTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.BuyNowLink.ActiveLinkColor = System.Drawing.Color.LightYellow
        Me.BuyNowLink.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.BuyNowLink.AutoSize = True
        Me.BuyNowLink.BackColor = System.Drawing.Color.DimGray
        Me.BuyNowLink.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BuyNowLink.ForeColor = System.Drawing.Color.White
        Me.BuyNowLink.LinkColor = System.Drawing.Color.White
        Me.BuyNowLink.Location = New System.Drawing.Point(282, 352)
        Me.BuyNowLink.Margin = New System.Windows.Forms.Padding(0)
        Me.BuyNowLink.Name = "BuyNowLink"
        Me.BuyNowLink.Size = New System.Drawing.Size(288, 20)
        Me.BuyNowLink.TabIndex = 28
        Me.BuyNowLink.TabStop = True
        Me.BuyNowLink.Tag = "http://www.vendor-site.example/fits4win/fits4win2doc.htm"
        Me.BuyNowLink.Text = "Order a FITS4Win2 license online with Paypal"
        Me.BuyNowLink.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.BuyNowLink.UseCompatibleTextRendering = True
        Me.BuyNowLink.UseMnemonic = False
        Me.BuyNowLink.Visible = False
        Me.BuyNowLink.VisitedLinkColor = System.Drawing.Color.LightSteelBlue
        Me.InstallationTab.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.InstallationTab.Controls.Add(Me.VersionsTab)
        Me.InstallationTab.Controls.Add(Me.RegistrationTab)
        Me.InstallationTab.Controls.Add(Me.SupportLinksTab)
        Me.InstallationTab.Controls.Add(Me.ReadOnceTab)
        Me.InstallationTab.Font = New System.Drawing.Font("Verdana", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.InstallationTab.Location = New System.Drawing.Point(209, 54)
        Me.InstallationTab.Margin = New System.Windows.Forms.Padding(0)
        Me.InstallationTab.Name = "InstallationTab"
        Me.InstallationTab.SelectedIndex = 0
        Me.InstallationTab.Size = New System.Drawing.Size(444, 278)
        Me.InstallationTab.TabIndex = 26
        Me.VersionsTab.BackColor = System.Drawing.Color.LightGray
        Me.VersionsTab.Controls.Add(Me.Panel1)
        Me.VersionsTab.Location = New System.Drawing.Point(4, 23)
        Me.VersionsTab.Name = "VersionsTab"
        Me.VersionsTab.Padding = New System.Windows.Forms.Padding(3)
        Me.VersionsTab.Size = New System.Drawing.Size(436, 251)
        Me.VersionsTab.TabIndex = 0
        Me.VersionsTab.Text = "Installation"
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BackColor = System.Drawing.Color.DimGray
        Me.Panel1.Controls.Add(Me.VersionPanel)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(436, 255)
        Me.Panel1.TabIndex = 21
        Me.VersionPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VersionPanel.BackColor = System.Drawing.Color.DimGray
        Me.VersionPanel.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.VersionPanel.ColumnCount = 3
        Me.VersionPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.65986!))
        Me.VersionPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.34014!))
        Me.VersionPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 174.0!))
        Me.VersionPanel.Controls.Add(Me.TextBox5, 2, 0)
        Me.VersionPanel.Controls.Add(Me.TextBox1, 0, 0)
        Me.VersionPanel.Controls.Add(Me.LibVerTB, 1, 5)
        Me.VersionPanel.Controls.Add(Me.TextBox4, 0, 5)
        Me.VersionPanel.Controls.Add(Me.F4W2PkgeTitleTB, 0, 2)
        Me.VersionPanel.Controls.Add(Me.CPTitleTB, 0, 1)
        Me.VersionPanel.Controls.Add(Me.CPVerTB, 1, 1)
        Me.VersionPanel.Controls.Add(Me.VersionsTitleTB, 1, 0)
        Me.VersionPanel.Controls.Add(Me.WICTitleTB, 0, 3)
        Me.VersionPanel.Controls.Add(Me.PropTitleTB, 0, 4)
        Me.VersionPanel.Controls.Add(Me.FITS4WinVerTB, 1, 2)
        Me.VersionPanel.Controls.Add(Me.WICVerTB, 1, 3)
        Me.VersionPanel.Controls.Add(Me.PropVerTB, 1, 4)
        Me.VersionPanel.Controls.Add(Me.F4W2ChkBut, 2, 1)
        Me.VersionPanel.Controls.Add(Me.fits4win2ChkBut, 2, 2)
        Me.VersionPanel.Controls.Add(Me.TextBox2, 0, 6)
        Me.VersionPanel.Controls.Add(Me.PreviewVerTB, 1, 6)
        Me.VersionPanel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.VersionPanel.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.VersionPanel.Location = New System.Drawing.Point(0, 0)
        Me.VersionPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.VersionPanel.Name = "VersionPanel"
        Me.VersionPanel.RowCount = 7
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 21.73913!))
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.04348!))
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.04348!))
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.04348!))
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.04348!))
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.04348!))
        Me.VersionPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 13.04348!))
        Me.VersionPanel.Size = New System.Drawing.Size(434, 253)
        Me.VersionPanel.TabIndex = 4
        Me.TextBox5.BackColor = System.Drawing.Color.Gray
        Me.TextBox5.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TextBox5.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox5.ForeColor = System.Drawing.Color.White
        Me.TextBox5.Location = New System.Drawing.Point(258, 1)
        Me.TextBox5.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox5.Multiline = True
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = True
        Me.TextBox5.Size = New System.Drawing.Size(175, 53)
        Me.TextBox5.TabIndex = 31
        Me.TextBox5.TabStop = False
        Me.TextBox5.Text = vbCrLf & "Check for" & vbCrLf & "Updates"
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.BackColor = System.Drawing.Color.Gray
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox1.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.ForeColor = System.Drawing.Color.White
        Me.TextBox1.Location = New System.Drawing.Point(1, 1)
        Me.TextBox1.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(127, 53)
        Me.TextBox1.TabIndex = 23
        Me.TextBox1.TabStop = False
        Me.TextBox1.Text = vbCrLf & vbCrLf & "Component"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox1.WordWrap = False
        Me.LibVerTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LibVerTB.BackColor = System.Drawing.Color.DimGray
        Me.LibVerTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LibVerTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LibVerTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LibVerTB.Location = New System.Drawing.Point(132, 195)
        Me.LibVerTB.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.LibVerTB.Multiline = True
        Me.LibVerTB.Name = "LibVerTB"
        Me.LibVerTB.ReadOnly = True
        Me.LibVerTB.Size = New System.Drawing.Size(122, 16)
        Me.LibVerTB.TabIndex = 22
        Me.LibVerTB.TabStop = False
        Me.LibVerTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.TextBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox4.BackColor = System.Drawing.Color.DimGray
        Me.TextBox4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox4.Location = New System.Drawing.Point(6, 195)
        Me.TextBox4.Margin = New System.Windows.Forms.Padding(5, 12, 7, 3)
        Me.TextBox4.Multiline = True
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(115, 16)
        Me.TextBox4.TabIndex = 21
        Me.TextBox4.TabStop = False
        Me.TextBox4.Text = "Keyword Library :"
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.F4W2PkgeTitleTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.F4W2PkgeTitleTB.BackColor = System.Drawing.Color.DimGray
        Me.F4W2PkgeTitleTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.F4W2PkgeTitleTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.F4W2PkgeTitleTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.F4W2PkgeTitleTB.Location = New System.Drawing.Point(6, 99)
        Me.F4W2PkgeTitleTB.Margin = New System.Windows.Forms.Padding(5, 12, 7, 3)
        Me.F4W2PkgeTitleTB.MaxLength = 30
        Me.F4W2PkgeTitleTB.Multiline = True
        Me.F4W2PkgeTitleTB.Name = "F4W2PkgeTitleTB"
        Me.F4W2PkgeTitleTB.ReadOnly = True
        Me.F4W2PkgeTitleTB.Size = New System.Drawing.Size(115, 16)
        Me.F4W2PkgeTitleTB.TabIndex = 20
        Me.F4W2PkgeTitleTB.TabStop = False
        Me.F4W2PkgeTitleTB.Text = "FITS4Win2 Package :"
        Me.F4W2PkgeTitleTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CPTitleTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CPTitleTB.BackColor = System.Drawing.Color.DimGray
        Me.CPTitleTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CPTitleTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPTitleTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CPTitleTB.Location = New System.Drawing.Point(4, 67)
        Me.CPTitleTB.Margin = New System.Windows.Forms.Padding(3, 12, 7, 3)
        Me.CPTitleTB.MaxLength = 30
        Me.CPTitleTB.Multiline = True
        Me.CPTitleTB.Name = "CPTitleTB"
        Me.CPTitleTB.ReadOnly = True
        Me.CPTitleTB.Size = New System.Drawing.Size(117, 16)
        Me.CPTitleTB.TabIndex = 15
        Me.CPTitleTB.TabStop = False
        Me.CPTitleTB.Text = "TORDAREX :"
        Me.CPTitleTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.CPTitleTB.WordWrap = False
        Me.CPVerTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CPVerTB.BackColor = System.Drawing.Color.DimGray
        Me.CPVerTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.CPVerTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CPVerTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.CPVerTB.Location = New System.Drawing.Point(132, 67)
        Me.CPVerTB.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.CPVerTB.Multiline = True
        Me.CPVerTB.Name = "CPVerTB"
        Me.CPVerTB.ReadOnly = True
        Me.CPVerTB.Size = New System.Drawing.Size(122, 16)
        Me.CPVerTB.TabIndex = 14
        Me.CPVerTB.TabStop = False
        Me.CPVerTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.VersionsTitleTB.BackColor = System.Drawing.Color.Gray
        Me.VersionsTitleTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VersionsTitleTB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VersionsTitleTB.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VersionsTitleTB.ForeColor = System.Drawing.Color.White
        Me.VersionsTitleTB.Location = New System.Drawing.Point(129, 1)
        Me.VersionsTitleTB.Margin = New System.Windows.Forms.Padding(0)
        Me.VersionsTitleTB.Multiline = True
        Me.VersionsTitleTB.Name = "VersionsTitleTB"
        Me.VersionsTitleTB.ReadOnly = True
        Me.VersionsTitleTB.Size = New System.Drawing.Size(128, 53)
        Me.VersionsTitleTB.TabIndex = 7
        Me.VersionsTitleTB.TabStop = False
        Me.VersionsTitleTB.Text = vbCrLf & "Installed" & vbCrLf & "Version"
        Me.VersionsTitleTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WICTitleTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WICTitleTB.BackColor = System.Drawing.Color.DimGray
        Me.WICTitleTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WICTitleTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WICTitleTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.WICTitleTB.Location = New System.Drawing.Point(6, 131)
        Me.WICTitleTB.Margin = New System.Windows.Forms.Padding(5, 12, 7, 3)
        Me.WICTitleTB.Multiline = True
        Me.WICTitleTB.Name = "WICTitleTB"
        Me.WICTitleTB.ReadOnly = True
        Me.WICTitleTB.Size = New System.Drawing.Size(115, 16)
        Me.WICTitleTB.TabIndex = 1
        Me.WICTitleTB.TabStop = False
        Me.WICTitleTB.Text = "Image Decoder :"
        Me.WICTitleTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PropTitleTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PropTitleTB.BackColor = System.Drawing.Color.DimGray
        Me.PropTitleTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PropTitleTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropTitleTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.PropTitleTB.Location = New System.Drawing.Point(6, 163)
        Me.PropTitleTB.Margin = New System.Windows.Forms.Padding(5, 12, 7, 3)
        Me.PropTitleTB.Multiline = True
        Me.PropTitleTB.Name = "PropTitleTB"
        Me.PropTitleTB.ReadOnly = True
        Me.PropTitleTB.Size = New System.Drawing.Size(115, 16)
        Me.PropTitleTB.TabIndex = 2
        Me.PropTitleTB.TabStop = False
        Me.PropTitleTB.Text = "Property Handler :"
        Me.PropTitleTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.FITS4WinVerTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.FITS4WinVerTB.BackColor = System.Drawing.Color.DimGray
        Me.FITS4WinVerTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.FITS4WinVerTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FITS4WinVerTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.FITS4WinVerTB.Location = New System.Drawing.Point(132, 99)
        Me.FITS4WinVerTB.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.FITS4WinVerTB.Multiline = True
        Me.FITS4WinVerTB.Name = "FITS4WinVerTB"
        Me.FITS4WinVerTB.ReadOnly = True
        Me.FITS4WinVerTB.Size = New System.Drawing.Size(122, 16)
        Me.FITS4WinVerTB.TabIndex = 3
        Me.FITS4WinVerTB.TabStop = False
        Me.FITS4WinVerTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.WICVerTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.WICVerTB.BackColor = System.Drawing.Color.DimGray
        Me.WICVerTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.WICVerTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WICVerTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.WICVerTB.Location = New System.Drawing.Point(132, 131)
        Me.WICVerTB.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.WICVerTB.Multiline = True
        Me.WICVerTB.Name = "WICVerTB"
        Me.WICVerTB.ReadOnly = True
        Me.WICVerTB.Size = New System.Drawing.Size(122, 16)
        Me.WICVerTB.TabIndex = 4
        Me.WICVerTB.TabStop = False
        Me.WICVerTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.PropVerTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PropVerTB.BackColor = System.Drawing.Color.DimGray
        Me.PropVerTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PropVerTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PropVerTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.PropVerTB.Location = New System.Drawing.Point(132, 163)
        Me.PropVerTB.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.PropVerTB.Multiline = True
        Me.PropVerTB.Name = "PropVerTB"
        Me.PropVerTB.ReadOnly = True
        Me.PropVerTB.Size = New System.Drawing.Size(122, 16)
        Me.PropVerTB.TabIndex = 5
        Me.PropVerTB.TabStop = False
        Me.PropVerTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.F4W2ChkBut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.F4W2ChkBut.BackColor = System.Drawing.SystemColors.Control
        Me.F4W2ChkBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.F4W2ChkBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.F4W2ChkBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.F4W2ChkBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.F4W2ChkBut.ForeColor = System.Drawing.Color.Black
        Me.F4W2ChkBut.Location = New System.Drawing.Point(261, 60)
        Me.F4W2ChkBut.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.F4W2ChkBut.Name = "F4W2ChkBut"
        Me.F4W2ChkBut.Size = New System.Drawing.Size(169, 23)
        Me.F4W2ChkBut.TabIndex = 26
        Me.F4W2ChkBut.Text = "TORDAREX"
        Me.F4W2ChkBut.UseVisualStyleBackColor = False
        Me.fits4win2ChkBut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fits4win2ChkBut.BackColor = System.Drawing.SystemColors.Control
        Me.fits4win2ChkBut.FlatAppearance.BorderColor = System.Drawing.Color.Turquoise
        Me.fits4win2ChkBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.fits4win2ChkBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.fits4win2ChkBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.fits4win2ChkBut.ForeColor = System.Drawing.Color.Black
        Me.fits4win2ChkBut.Location = New System.Drawing.Point(261, 92)
        Me.fits4win2ChkBut.Margin = New System.Windows.Forms.Padding(3, 5, 3, 3)
        Me.fits4win2ChkBut.Name = "fits4win2ChkBut"
        Me.fits4win2ChkBut.Size = New System.Drawing.Size(169, 23)
        Me.fits4win2ChkBut.TabIndex = 27
        Me.fits4win2ChkBut.Text = "FITS4Win2"
        Me.fits4win2ChkBut.UseVisualStyleBackColor = False
        Me.fits4win2ChkBut.Visible = False
        Me.TextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.BackColor = System.Drawing.Color.DimGray
        Me.TextBox2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.TextBox2.Location = New System.Drawing.Point(6, 227)
        Me.TextBox2.Margin = New System.Windows.Forms.Padding(5, 12, 7, 3)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(115, 22)
        Me.TextBox2.TabIndex = 32
        Me.TextBox2.TabStop = False
        Me.TextBox2.Text = " Image Previewer :"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.PreviewVerTB.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PreviewVerTB.BackColor = System.Drawing.Color.DimGray
        Me.PreviewVerTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.PreviewVerTB.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PreviewVerTB.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.PreviewVerTB.Location = New System.Drawing.Point(132, 227)
        Me.PreviewVerTB.Margin = New System.Windows.Forms.Padding(3, 12, 3, 3)
        Me.PreviewVerTB.Multiline = True
        Me.PreviewVerTB.Name = "PreviewVerTB"
        Me.PreviewVerTB.ReadOnly = True
        Me.PreviewVerTB.Size = New System.Drawing.Size(122, 22)
        Me.PreviewVerTB.TabIndex = 33
        Me.PreviewVerTB.TabStop = False
        Me.PreviewVerTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RegistrationTab.BackColor = System.Drawing.Color.LightGray
        Me.RegistrationTab.Controls.Add(Me.RegCodeTB)
        Me.RegistrationTab.Controls.Add(Me.RegNameTB)
        Me.RegistrationTab.Controls.Add(Me.Label4)
        Me.RegistrationTab.Controls.Add(Me.Label42)
        Me.RegistrationTab.Controls.Add(Me.newRegText)
        Me.RegistrationTab.Controls.Add(Me.TableLayoutPanel1)
        Me.RegistrationTab.Controls.Add(Me.RegisterButtonLayout)
        Me.RegistrationTab.Location = New System.Drawing.Point(4, 23)
        Me.RegistrationTab.Margin = New System.Windows.Forms.Padding(0)
        Me.RegistrationTab.Name = "RegistrationTab"
        Me.RegistrationTab.Size = New System.Drawing.Size(436, 251)
        Me.RegistrationTab.TabIndex = 1
        Me.RegistrationTab.Text = "Registration"
        Me.RegCodeTB.BackColor = System.Drawing.Color.White
        Me.RegCodeTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RegCodeTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegCodeTB.ForeColor = System.Drawing.Color.Black
        Me.RegCodeTB.Location = New System.Drawing.Point(46, 82)
        Me.RegCodeTB.Margin = New System.Windows.Forms.Padding(0)
        Me.RegCodeTB.Name = "RegCodeTB"
        Me.RegCodeTB.ReadOnly = True
        Me.RegCodeTB.ShortcutsEnabled = False
        Me.RegCodeTB.Size = New System.Drawing.Size(385, 14)
        Me.RegCodeTB.TabIndex = 16
        Me.RegCodeTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.RegNameTB.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegNameTB.BackColor = System.Drawing.Color.White
        Me.RegNameTB.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RegNameTB.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegNameTB.ForeColor = System.Drawing.Color.Black
        Me.RegNameTB.ImeMode = System.Windows.Forms.ImeMode.Off
        Me.RegNameTB.Location = New System.Drawing.Point(46, 61)
        Me.RegNameTB.Margin = New System.Windows.Forms.Padding(0)
        Me.RegNameTB.Name = "RegNameTB"
        Me.RegNameTB.ReadOnly = True
        Me.RegNameTB.ShortcutsEnabled = False
        Me.RegNameTB.Size = New System.Drawing.Size(385, 14)
        Me.RegNameTB.TabIndex = 15
        Me.RegNameTB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(0, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Name:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label42.AutoSize = True
        Me.Label42.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.ForeColor = System.Drawing.Color.Black
        Me.Label42.Location = New System.Drawing.Point(12, 82)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(35, 13)
        Me.Label42.TabIndex = 20
        Me.Label42.Text = "Key:"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.newRegText.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.newRegText.AutoSize = True
        Me.newRegText.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newRegText.ForeColor = System.Drawing.Color.Black
        Me.newRegText.Location = New System.Drawing.Point(29, 105)
        Me.newRegText.Name = "newRegText"
        Me.newRegText.Size = New System.Drawing.Size(374, 91)
        Me.newRegText.TabIndex = 26
        Me.newRegText.Text = resources.GetString("newRegText.Text")
        Me.newRegText.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.DarkOliveGreen
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label43, 0, 0)
        Me.TableLayoutPanel1.ForeColor = System.Drawing.Color.Black
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(436, 41)
        Me.TableLayoutPanel1.TabIndex = 25
        Me.Label43.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label43.AutoSize = True
        Me.Label43.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label43.Font = New System.Drawing.Font("Verdana", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label43.ForeColor = System.Drawing.Color.Black
        Me.Label43.Location = New System.Drawing.Point(0, 0)
        Me.Label43.Margin = New System.Windows.Forms.Padding(0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(436, 41)
        Me.Label43.TabIndex = 19
        Me.Label43.Text = "FITS4Win2 License"
        Me.Label43.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.RegisterButtonLayout.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegisterButtonLayout.BackColor = System.Drawing.Color.LightSteelBlue
        Me.RegisterButtonLayout.ColumnCount = 3
        Me.RegisterButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.RegisterButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.RegisterButtonLayout.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.RegisterButtonLayout.Controls.Add(Me.RegEntryBut, 0, 0)
        Me.RegisterButtonLayout.Controls.Add(Me.RegNowBut, 1, 0)
        Me.RegisterButtonLayout.Controls.Add(Me.RegBut, 2, 0)
        Me.RegisterButtonLayout.ForeColor = System.Drawing.Color.Black
        Me.RegisterButtonLayout.Location = New System.Drawing.Point(0, 206)
        Me.RegisterButtonLayout.Margin = New System.Windows.Forms.Padding(0)
        Me.RegisterButtonLayout.Name = "RegisterButtonLayout"
        Me.RegisterButtonLayout.RowCount = 1
        Me.RegisterButtonLayout.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.RegisterButtonLayout.Size = New System.Drawing.Size(436, 45)
        Me.RegisterButtonLayout.TabIndex = 24
        Me.RegEntryBut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegEntryBut.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RegEntryBut.Enabled = False
        Me.RegEntryBut.FlatAppearance.BorderColor = System.Drawing.Color.MediumTurquoise
        Me.RegEntryBut.FlatAppearance.BorderSize = 2
        Me.RegEntryBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.RegEntryBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.RegEntryBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegEntryBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegEntryBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegEntryBut.Location = New System.Drawing.Point(3, 3)
        Me.RegEntryBut.Name = "RegEntryBut"
        Me.RegEntryBut.Size = New System.Drawing.Size(139, 39)
        Me.RegEntryBut.TabIndex = 27
        Me.RegEntryBut.Text = "New License"
        Me.RegEntryBut.UseVisualStyleBackColor = False
        Me.RegNowBut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegNowBut.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RegNowBut.Enabled = False
        Me.RegNowBut.FlatAppearance.BorderColor = System.Drawing.Color.MediumTurquoise
        Me.RegNowBut.FlatAppearance.BorderSize = 2
        Me.RegNowBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.RegNowBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.RegNowBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegNowBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegNowBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegNowBut.Location = New System.Drawing.Point(148, 3)
        Me.RegNowBut.Name = "RegNowBut"
        Me.RegNowBut.Size = New System.Drawing.Size(139, 39)
        Me.RegNowBut.TabIndex = 22
        Me.RegNowBut.Text = "Register Now"
        Me.RegNowBut.UseVisualStyleBackColor = False
        Me.RegBut.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RegBut.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.RegBut.Enabled = False
        Me.RegBut.FlatAppearance.BorderColor = System.Drawing.Color.MediumTurquoise
        Me.RegBut.FlatAppearance.MouseDownBackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.RegBut.FlatAppearance.MouseOverBackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.RegBut.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RegBut.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RegBut.ForeColor = System.Drawing.SystemColors.ControlText
        Me.RegBut.Location = New System.Drawing.Point(293, 3)
        Me.RegBut.Name = "RegBut"
        Me.RegBut.Size = New System.Drawing.Size(140, 39)
        Me.RegBut.TabIndex = 19
        Me.RegBut.Text = "Load Registration"
        Me.RegBut.UseVisualStyleBackColor = False
        Me.SupportLinksTab.BackColor = System.Drawing.Color.LightGray
        Me.SupportLinksTab.Controls.Add(Me.LinkPanel)
        Me.SupportLinksTab.Location = New System.Drawing.Point(4, 23)
        Me.SupportLinksTab.Margin = New System.Windows.Forms.Padding(0)
        Me.SupportLinksTab.Name = "SupportLinksTab"
        Me.SupportLinksTab.Size = New System.Drawing.Size(436, 251)
        Me.SupportLinksTab.TabIndex = 2
        Me.SupportLinksTab.Text = "References"
        Me.LinkPanel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LinkPanel.BackColor = System.Drawing.Color.White
        Me.LinkPanel.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.LinkPanel.ColumnCount = 1
        Me.LinkPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.LinkPanel.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.LinkPanel.Controls.Add(Me.TORDAREXManualLk, 0, 1)
        Me.LinkPanel.Controls.Add(Me.OnlineManualLk, 0, 2)
        Me.LinkPanel.Controls.Add(Me.SoftwareLk, 0, 3)
        Me.LinkPanel.Controls.Add(Me.EmailLk, 0, 4)
        Me.LinkPanel.Controls.Add(Me.TextBox3, 0, 0)
        Me.LinkPanel.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.LinkPanel.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.FixedSize
        Me.LinkPanel.Location = New System.Drawing.Point(0, 0)
        Me.LinkPanel.Margin = New System.Windows.Forms.Padding(0)
        Me.LinkPanel.Name = "LinkPanel"
        Me.LinkPanel.RowCount = 5
        Me.LinkPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 12.93532!))
        Me.LinkPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 26.76768!))
        Me.LinkPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 29.79798!))
        Me.LinkPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 30.34826!))
        Me.LinkPanel.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 48.0!))
        Me.LinkPanel.Size = New System.Drawing.Size(436, 251)
        Me.LinkPanel.TabIndex = 1
        Me.LinkPanel.TabStop = True
        Me.TORDAREXManualLk.ActiveLinkColor = System.Drawing.Color.MidnightBlue
        Me.TORDAREXManualLk.AutoSize = True
        Me.TORDAREXManualLk.BackColor = System.Drawing.Color.Gainsboro
        Me.TORDAREXManualLk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TORDAREXManualLk.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TORDAREXManualLk.ForeColor = System.Drawing.Color.Black
        Me.TORDAREXManualLk.LinkColor = System.Drawing.Color.Black
        Me.TORDAREXManualLk.Location = New System.Drawing.Point(1, 27)
        Me.TORDAREXManualLk.Margin = New System.Windows.Forms.Padding(0)
        Me.TORDAREXManualLk.Name = "TORDAREXManualLk"
        Me.TORDAREXManualLk.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.TORDAREXManualLk.Size = New System.Drawing.Size(434, 52)
        Me.TORDAREXManualLk.TabIndex = 1
        Me.TORDAREXManualLk.TabStop = True
        Me.TORDAREXManualLk.Tag = "http://www.vendor-site.example/fits4win/tordarexdoc.htm"
        Me.TORDAREXManualLk.Text = "TORDAREX online manual"
        Me.TORDAREXManualLk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.TORDAREXManualLk.VisitedLinkColor = System.Drawing.Color.Silver
        Me.OnlineManualLk.ActiveLinkColor = System.Drawing.Color.MidnightBlue
        Me.OnlineManualLk.AutoSize = True
        Me.OnlineManualLk.BackColor = System.Drawing.Color.Gainsboro
        Me.OnlineManualLk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.OnlineManualLk.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OnlineManualLk.ForeColor = System.Drawing.Color.Black
        Me.OnlineManualLk.LinkColor = System.Drawing.Color.Black
        Me.OnlineManualLk.Location = New System.Drawing.Point(1, 80)
        Me.OnlineManualLk.Margin = New System.Windows.Forms.Padding(0)
        Me.OnlineManualLk.Name = "OnlineManualLk"
        Me.OnlineManualLk.Padding = New System.Windows.Forms.Padding(10, 2, 0, 0)
        Me.OnlineManualLk.Size = New System.Drawing.Size(434, 58)
        Me.OnlineManualLk.TabIndex = 2
        Me.OnlineManualLk.TabStop = True
        Me.OnlineManualLk.Tag = "http://www.vendor-site.example/fits4win/fits4win2doc.htm"
        Me.OnlineManualLk.Text = "FITS4Win2 online manual"
        Me.OnlineManualLk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.OnlineManualLk.VisitedLinkColor = System.Drawing.Color.Silver
        Me.SoftwareLk.ActiveLinkColor = System.Drawing.Color.MidnightBlue
        Me.SoftwareLk.AutoSize = True
        Me.SoftwareLk.BackColor = System.Drawing.Color.Gainsboro
        Me.SoftwareLk.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SoftwareLk.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SoftwareLk.ForeColor = System.Drawing.Color.Black
        Me.SoftwareLk.LinkColor = System.Drawing.Color.Black
        Me.SoftwareLk.Location = New System.Drawing.Point(1, 139)
    End Sub

End Class
