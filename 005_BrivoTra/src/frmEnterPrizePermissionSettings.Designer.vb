Partial Class frmEnterPrizePermissionSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TextTipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim ButtonCellType1 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TextTipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType1 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnterPrizePermissionSettings))
        Dim ComboBoxCellType1 As FarPoint.Win.Spread.CellType.ComboBoxCellType = New FarPoint.Win.Spread.CellType.ComboBoxCellType()
        Dim ButtonCellType2 As FarPoint.Win.Spread.CellType.ButtonCellType = New FarPoint.Win.Spread.CellType.ButtonCellType()
        Dim TextTipAppearance3 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture1 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType2.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture2 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType3.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture3 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType4.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture4 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType5.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture5 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType6.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture6 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType7.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture7 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType8.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture8 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType9.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture9 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType10.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture10 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType11.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture11 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType12.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture12 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType14.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture13 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType15.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture14 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType16.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture15 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType17.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture16 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType18.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture17 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType19.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture18 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType21.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture19 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType22.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture20 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType24.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture21 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType25.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture22 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType26.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture23 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType27.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture24 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType28.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture25 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType29.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture26 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType30.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture27 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType31.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture28 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType32.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture29 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType33.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture30 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType34.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture31 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType35.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture32 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType36.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture33 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType37.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture34 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType38.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture35 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType39.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture36 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType40.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture37 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType41.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture38 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType42.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture39 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType43.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture40 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType44.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture41 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType45.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture42 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType46.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture43 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType47.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture44 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType48.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture45 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType49.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture46 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType50.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType()
        Dim Picture47 As FarPoint.Win.Picture = New FarPoint.Win.Picture(CType(resources.GetObject("TextCellType51.BackgroundImage"), System.Drawing.Image), FarPoint.Win.RenderStyle.Normal, System.Drawing.Color.Empty, 0, FarPoint.Win.HorizontalAlignment.Left, FarPoint.Win.VerticalAlignment.Top) 'Set Picture background
        Dim EmptyBorder1 As FarPoint.Win.EmptyBorder = New FarPoint.Win.EmptyBorder()
        Dim CheckBoxCellType2 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim CheckBoxCellType3 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Dim TextTipAppearance4 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance()
        Dim CheckBoxCellType4 As FarPoint.Win.Spread.CellType.CheckBoxCellType = New FarPoint.Win.Spread.CellType.CheckBoxCellType()
        Me.grpDefinedUsers = New System.Windows.Forms.GroupBox()
        Me.btnSaveUser = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprUserList = New FarPoint.Win.Spread.FpSpread()
        Me.sprUserList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.sprUserpermissions = New FarPoint.Win.Spread.FpSpread()
        Me.sprUserpermissions_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnModify = New System.Windows.Forms.Button()
        Me.btnAddNewLevel = New System.Windows.Forms.Button()
        Me.btnSavePermissions = New System.Windows.Forms.Button()
        Me.sprLevelPermissions = New FarPoint.Win.Spread.FpSpread()
        Me.sprLevelPermissions_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cboPermissionLevels = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.grpuserPermissions = New System.Windows.Forms.GroupBox()
        Me.grpPermittedBranch = New System.Windows.Forms.GroupBox()
        Me.lnlSelectAllBranch = New System.Windows.Forms.LinkLabel()
        Me.btnCloseBranch = New System.Windows.Forms.Button()
        Me.btnPermit = New System.Windows.Forms.Button()
        Me.lblBranchHeading = New System.Windows.Forms.Label()
        Me.sprBranchList = New FarPoint.Win.Spread.FpSpread()
        Me.sprBranchList_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblSelectAll = New System.Windows.Forms.LinkLabel()
        Me.lblUserHead = New System.Windows.Forms.Label()
        Me.btnExit = New System.Windows.Forms.Button()
        Me.btnApply = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.grpDefinedUsers.SuspendLayout()
        CType(Me.sprUserList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprUserList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprUserpermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprUserpermissions_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprLevelPermissions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprLevelPermissions_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.grpuserPermissions.SuspendLayout()
        Me.grpPermittedBranch.SuspendLayout()
        CType(Me.sprBranchList, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprBranchList_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'grpDefinedUsers
        '
        Me.grpDefinedUsers.BackColor = System.Drawing.Color.Transparent
        Me.grpDefinedUsers.Controls.Add(Me.btnSaveUser)
        Me.grpDefinedUsers.Controls.Add(Me.Label1)
        Me.grpDefinedUsers.Controls.Add(Me.sprUserList)
        Me.grpDefinedUsers.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpDefinedUsers.Location = New System.Drawing.Point(558, 36)
        Me.grpDefinedUsers.Name = "grpDefinedUsers"
        Me.grpDefinedUsers.Size = New System.Drawing.Size(394, 617)
        Me.grpDefinedUsers.TabIndex = 15
        Me.grpDefinedUsers.TabStop = False
        Me.grpDefinedUsers.Text = "User management"
        '
        'btnSaveUser
        '
        Me.btnSaveUser.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSaveUser.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSaveUser.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSaveUser.Location = New System.Drawing.Point(329, 582)
        Me.btnSaveUser.Name = "btnSaveUser"
        Me.btnSaveUser.Size = New System.Drawing.Size(53, 26)
        Me.btnSaveUser.TabIndex = 95
        Me.btnSaveUser.Text = "&OK"
        Me.btnSaveUser.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnSaveUser, "Click here to save user list.")
        Me.btnSaveUser.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(9, 27)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(210, 15)
        Me.Label1.TabIndex = 94
        Me.Label1.Text = "List of Users and  their Access Levels."
        Me.Label1.Visible = False
        '
        'sprUserList
        '
        Me.sprUserList.About = "3.0.2004.2005"
        Me.sprUserList.AccessibleDescription = "sprUserList, Sheet1, Row 0, Column 0, "
        Me.sprUserList.BackColor = System.Drawing.Color.Transparent
        Me.sprUserList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprUserList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentRow
        Me.sprUserList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprUserList.Location = New System.Drawing.Point(12, 55)
        Me.sprUserList.Name = "sprUserList"
        Me.sprUserList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprUserList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprUserList_Sheet1})
        Me.sprUserList.Size = New System.Drawing.Size(372, 524)
        Me.sprUserList.TabIndex = 93
        TextTipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprUserList.TextTipAppearance = TextTipAppearance1
        Me.ToolTip1.SetToolTip(Me.sprUserList, "User List & their access level.")
        Me.sprUserList.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprUserList_Sheet1
        '
        Me.sprUserList_Sheet1.Reset()
        Me.sprUserList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprUserList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprUserList_Sheet1.ColumnCount = 3
        Me.sprUserList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "User ID."
        Me.sprUserList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Password"
        Me.sprUserList_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Permissions"
        Me.sprUserList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprUserList_Sheet1.ColumnHeader.Rows.Get(0).Height = 22.0!
        Me.sprUserList_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserList_Sheet1.Columns.Get(0).Label = "User ID."
        Me.sprUserList_Sheet1.Columns.Get(0).Width = 130.0!
        Me.sprUserList_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprUserList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUserList_Sheet1.Columns.Get(1).Label = "Password"
        Me.sprUserList_Sheet1.Columns.Get(1).Width = 111.0!
        ButtonCellType1.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        ButtonCellType1.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType1.Text = "Permissions"
        Me.sprUserList_Sheet1.Columns.Get(2).CellType = ButtonCellType1
        Me.sprUserList_Sheet1.Columns.Get(2).Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUserList_Sheet1.Columns.Get(2).Label = "Permissions"
        Me.sprUserList_Sheet1.Columns.Get(2).Width = 82.0!
        Me.sprUserList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprUserList_Sheet1.RowHeader.Columns.Get(0).Width = 30.0!
        Me.sprUserList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprUserList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprUserList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'sprUserpermissions
        '
        Me.sprUserpermissions.About = "3.0.2004.2005"
        Me.sprUserpermissions.AccessibleDescription = "sprUserpermissions, Sheet1, Row 0, Column 0, "
        Me.sprUserpermissions.BackColor = System.Drawing.Color.Transparent
        Me.sprUserpermissions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprUserpermissions.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentRow
        Me.sprUserpermissions.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprUserpermissions.Location = New System.Drawing.Point(0, 49)
        Me.sprUserpermissions.Name = "sprUserpermissions"
        Me.sprUserpermissions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprUserpermissions.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprUserpermissions_Sheet1})
        Me.sprUserpermissions.Size = New System.Drawing.Size(760, 516)
        Me.sprUserpermissions.TabIndex = 80
        TextTipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprUserpermissions.TextTipAppearance = TextTipAppearance2
        Me.sprUserpermissions.VerticalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        '
        'sprUserpermissions_Sheet1
        '
        Me.sprUserpermissions_Sheet1.Reset()
        Me.sprUserpermissions_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprUserpermissions_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprUserpermissions_Sheet1.ColumnCount = 5
        Me.sprUserpermissions_Sheet1.Cells.Get(0, 2).Value = True
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Organisation / Company List"
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 2).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Grant"
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Access Level"
        Me.sprUserpermissions_Sheet1.ColumnHeader.Cells.Get(0, 4).Value = "Branch Permissions"
        Me.sprUserpermissions_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserpermissions_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprUserpermissions_Sheet1.ColumnHeader.Rows.Get(0).Height = 33.0!
        Me.sprUserpermissions_Sheet1.Columns.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUserpermissions_Sheet1.Columns.Get(0).Label = "Organisation / Company List"
        Me.sprUserpermissions_Sheet1.Columns.Get(0).Locked = True
        Me.sprUserpermissions_Sheet1.Columns.Get(0).Visible = False
        Me.sprUserpermissions_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprUserpermissions_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserpermissions_Sheet1.Columns.Get(1).Locked = True
        Me.sprUserpermissions_Sheet1.Columns.Get(1).Width = 369.0!
        CheckBoxCellType1.Picture.True = CType(resources.GetObject("resource.True"), System.Drawing.Image)
        Me.sprUserpermissions_Sheet1.Columns.Get(2).CellType = CheckBoxCellType1
        Me.sprUserpermissions_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprUserpermissions_Sheet1.Columns.Get(2).Label = "Grant"
        Me.sprUserpermissions_Sheet1.Columns.Get(2).Width = 126.0!
        ComboBoxCellType1.ButtonAlign = FarPoint.Win.ButtonAlign.Right
        Me.sprUserpermissions_Sheet1.Columns.Get(3).CellType = ComboBoxCellType1
        Me.sprUserpermissions_Sheet1.Columns.Get(3).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprUserpermissions_Sheet1.Columns.Get(3).Label = "Access Level"
        Me.sprUserpermissions_Sheet1.Columns.Get(3).Width = 107.0!
        ButtonCellType2.ButtonColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        ButtonCellType2.ButtonColor2 = System.Drawing.SystemColors.ButtonFace
        ButtonCellType2.Text = "Branches"
        Me.sprUserpermissions_Sheet1.Columns.Get(4).CellType = ButtonCellType2
        Me.sprUserpermissions_Sheet1.Columns.Get(4).Label = "Branch Permissions"
        Me.sprUserpermissions_Sheet1.Columns.Get(4).Locked = False
        Me.sprUserpermissions_Sheet1.Columns.Get(4).Width = 110.0!
        Me.sprUserpermissions_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprUserpermissions_Sheet1.RowHeader.Columns.Get(0).Width = 30.0!
        Me.sprUserpermissions_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserpermissions_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprUserpermissions_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprUserpermissions_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprUserpermissions_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnDelete)
        Me.GroupBox1.Controls.Add(Me.btnModify)
        Me.GroupBox1.Controls.Add(Me.btnAddNewLevel)
        Me.GroupBox1.Controls.Add(Me.btnSavePermissions)
        Me.GroupBox1.Controls.Add(Me.sprLevelPermissions)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.cboPermissionLevels)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(3, 36)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(552, 617)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Levels and their Permissions"
        '
        'btnDelete
        '
        Me.btnDelete.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnDelete.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnDelete.Location = New System.Drawing.Point(461, 26)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(74, 25)
        Me.btnDelete.TabIndex = 100
        Me.btnDelete.Text = "&Delete"
        Me.btnDelete.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnDelete, "Click here to delete existing level.")
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnModify
        '
        Me.btnModify.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnModify.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnModify.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnModify.Location = New System.Drawing.Point(382, 26)
        Me.btnModify.Name = "btnModify"
        Me.btnModify.Size = New System.Drawing.Size(74, 25)
        Me.btnModify.TabIndex = 99
        Me.btnModify.Text = "Modify Level Name"
        Me.btnModify.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnModify, "Click here to modify already existing level")
        Me.btnModify.UseVisualStyleBackColor = False
        '
        'btnAddNewLevel
        '
        Me.btnAddNewLevel.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnAddNewLevel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAddNewLevel.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnAddNewLevel.Location = New System.Drawing.Point(303, 26)
        Me.btnAddNewLevel.Name = "btnAddNewLevel"
        Me.btnAddNewLevel.Size = New System.Drawing.Size(74, 25)
        Me.btnAddNewLevel.TabIndex = 98
        Me.btnAddNewLevel.Text = "&New Level"
        Me.btnAddNewLevel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnAddNewLevel, "Cluck here to add new Access Level.")
        Me.btnAddNewLevel.UseVisualStyleBackColor = False
        '
        'btnSavePermissions
        '
        Me.btnSavePermissions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnSavePermissions.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnSavePermissions.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnSavePermissions.Location = New System.Drawing.Point(482, 582)
        Me.btnSavePermissions.Name = "btnSavePermissions"
        Me.btnSavePermissions.Size = New System.Drawing.Size(53, 26)
        Me.btnSavePermissions.TabIndex = 97
        Me.btnSavePermissions.Text = "&OK"
        Me.btnSavePermissions.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnSavePermissions, "Click here to save Permissions for selected Level.")
        Me.btnSavePermissions.UseVisualStyleBackColor = True
        '
        'sprLevelPermissions
        '
        Me.sprLevelPermissions.About = "3.0.2004.2005"
        Me.sprLevelPermissions.AccessibleDescription = "sprLevelPermissions, Sheet1, Row 0, Column 0, Organisation"
        Me.sprLevelPermissions.BackColor = System.Drawing.Color.Transparent
        Me.sprLevelPermissions.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprLevelPermissions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprLevelPermissions.Location = New System.Drawing.Point(12, 55)
        Me.sprLevelPermissions.Name = "sprLevelPermissions"
        Me.sprLevelPermissions.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprLevelPermissions.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprLevelPermissions_Sheet1})
        Me.sprLevelPermissions.Size = New System.Drawing.Size(524, 525)
        Me.sprLevelPermissions.TabIndex = 96
        TextTipAppearance3.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance3.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprLevelPermissions.TextTipAppearance = TextTipAppearance3
        Me.ToolTip1.SetToolTip(Me.sprLevelPermissions, "Levels & their permissions.")
        '
        'sprLevelPermissions_Sheet1
        '
        Me.sprLevelPermissions_Sheet1.Reset()
        Me.sprLevelPermissions_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprLevelPermissions_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprLevelPermissions_Sheet1.ColumnCount = 4
        Me.sprLevelPermissions_Sheet1.RowCount = 60
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 0).Value = "Organisation"
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 1).Tag = "1"
        Me.sprLevelPermissions_Sheet1.Cells.Get(0, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture1.Image = CType(resources.GetObject("Picture1.Image"), System.Drawing.Image)
        Picture1.TransparencyColor = System.Drawing.Color.Empty
        Picture1.TransparencyTolerance = 0
        TextCellType1.BackgroundImage = Picture1
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 0).CellType = TextCellType1
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 1).Value = "Organisation Details"
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 2).Value = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(1, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture2.Image = CType(resources.GetObject("Picture2.Image"), System.Drawing.Image)
        Picture2.TransparencyColor = System.Drawing.Color.Empty
        Picture2.TransparencyTolerance = 0
        TextCellType3.BackgroundImage = Picture2
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 0).CellType = TextCellType3
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 1).Value = "Organisation Settings"
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(2, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture3.Image = CType(resources.GetObject("Picture3.Image"), System.Drawing.Image)
        Picture3.TransparencyColor = System.Drawing.Color.Empty
        Picture3.TransparencyTolerance = 0
        TextCellType4.BackgroundImage = Picture3
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 0).CellType = TextCellType4
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 1).Value = "PF / ESIC Reg. Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(3, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture4.Image = CType(resources.GetObject("Picture4.Image"), System.Drawing.Image)
        Picture4.TransparencyColor = System.Drawing.Color.Empty
        Picture4.TransparencyTolerance = 0
        TextCellType5.BackgroundImage = Picture4
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 0).CellType = TextCellType5
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 1).Value = "PT Reg. Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(4, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture5.Image = CType(resources.GetObject("Picture5.Image"), System.Drawing.Image)
        Picture5.TransparencyColor = System.Drawing.Color.Empty
        Picture5.TransparencyTolerance = 0
        TextCellType6.BackgroundImage = Picture5
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 0).CellType = TextCellType6
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 1).Value = "TDS Authority Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(5, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture6.Image = CType(resources.GetObject("Picture6.Image"), System.Drawing.Image)
        Picture6.TransparencyColor = System.Drawing.Color.Empty
        Picture6.TransparencyTolerance = 0
        TextCellType7.BackgroundImage = Picture6
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 0).CellType = TextCellType7
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 1).Value = "Salary Structure"
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(6, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture7.Image = CType(resources.GetObject("Picture7.Image"), System.Drawing.Image)
        Picture7.TransparencyColor = System.Drawing.Color.Empty
        Picture7.TransparencyTolerance = 0
        TextCellType8.BackgroundImage = Picture7
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 0).CellType = TextCellType8
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 1).Value = "Holiday Control."
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(7, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture8.Image = CType(resources.GetObject("Picture8.Image"), System.Drawing.Image)
        Picture8.TransparencyColor = System.Drawing.Color.Empty
        Picture8.TransparencyTolerance = 0
        TextCellType9.BackgroundImage = Picture8
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 0).CellType = TextCellType9
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 1).Value = "Shift Control."
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(8, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture9.Image = CType(resources.GetObject("Picture9.Image"), System.Drawing.Image)
        Picture9.TransparencyColor = System.Drawing.Color.Empty
        Picture9.TransparencyTolerance = 0
        TextCellType10.BackgroundImage = Picture9
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 0).CellType = TextCellType10
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 1).Value = "Shift Rotation Control."
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(9, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 0).Value = "Employee"
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 1).Tag = "1"
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 1).Value = "Organisation / Company"
        Me.sprLevelPermissions_Sheet1.Cells.Get(10, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture10.Image = CType(resources.GetObject("Picture10.Image"), System.Drawing.Image)
        Picture10.TransparencyColor = System.Drawing.Color.Empty
        Picture10.TransparencyTolerance = 0
        TextCellType11.BackgroundImage = Picture10
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 0).CellType = TextCellType11
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 1).Value = "Employee Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(11, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture11.Image = CType(resources.GetObject("Picture11.Image"), System.Drawing.Image)
        Picture11.TransparencyColor = System.Drawing.Color.Empty
        Picture11.TransparencyTolerance = 0
        TextCellType12.BackgroundImage = Picture11
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 0).CellType = TextCellType12
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 1).Value = "Payment Summary"
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 2).CellType = TextCellType13
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 2).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(12, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture12.Image = CType(resources.GetObject("Picture12.Image"), System.Drawing.Image)
        Picture12.TransparencyColor = System.Drawing.Color.Empty
        Picture12.TransparencyTolerance = 0
        TextCellType14.BackgroundImage = Picture12
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 0).CellType = TextCellType14
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 1).Value = "Payment & Bank Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(13, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture13.Image = CType(resources.GetObject("Picture13.Image"), System.Drawing.Image)
        Picture13.TransparencyColor = System.Drawing.Color.Empty
        Picture13.TransparencyTolerance = 0
        TextCellType15.BackgroundImage = Picture13
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 0).CellType = TextCellType15
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 1).Value = "Advance , Loan & Overtime Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(14, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture14.Image = CType(resources.GetObject("Picture14.Image"), System.Drawing.Image)
        Picture14.TransparencyColor = System.Drawing.Color.Empty
        Picture14.TransparencyTolerance = 0
        TextCellType16.BackgroundImage = Picture14
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 0).CellType = TextCellType16
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 1).Value = "LIC & Other Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(15, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture15.Image = CType(resources.GetObject("Picture15.Image"), System.Drawing.Image)
        Picture15.TransparencyColor = System.Drawing.Color.Empty
        Picture15.TransparencyTolerance = 0
        TextCellType17.BackgroundImage = Picture15
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 0).CellType = TextCellType17
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 1).Value = "PF / ESIC Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(16, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 0).Value = "Deductee"
        Me.sprLevelPermissions_Sheet1.Cells.Get(17, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture16.Image = CType(resources.GetObject("Picture16.Image"), System.Drawing.Image)
        Picture16.TransparencyColor = System.Drawing.Color.Empty
        Picture16.TransparencyTolerance = 0
        TextCellType18.BackgroundImage = Picture16
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 0).CellType = TextCellType18
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 1).Value = "Deductee Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(18, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture17.Image = CType(resources.GetObject("Picture17.Image"), System.Drawing.Image)
        Picture17.TransparencyColor = System.Drawing.Color.Empty
        Picture17.TransparencyTolerance = 0
        TextCellType19.BackgroundImage = Picture17
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 0).CellType = TextCellType19
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 1).Value = "Deductee Transaction Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 2).CellType = TextCellType20
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 2).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(19, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 0).Value = "Purchaser"
        Me.sprLevelPermissions_Sheet1.Cells.Get(20, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture18.Image = CType(resources.GetObject("Picture18.Image"), System.Drawing.Image)
        Picture18.TransparencyColor = System.Drawing.Color.Empty
        Picture18.TransparencyTolerance = 0
        TextCellType21.BackgroundImage = Picture18
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 0).CellType = TextCellType21
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 1).Value = "Purchaser Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(21, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture19.Image = CType(resources.GetObject("Picture19.Image"), System.Drawing.Image)
        Picture19.TransparencyColor = System.Drawing.Color.Empty
        Picture19.TransparencyTolerance = 0
        TextCellType22.BackgroundImage = Picture19
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 0).CellType = TextCellType22
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 1).Value = "Purchaser Transaction Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 2).CellType = TextCellType23
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 2).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(22, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 0).Value = "Other Client"
        Me.sprLevelPermissions_Sheet1.Cells.Get(23, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture20.Image = CType(resources.GetObject("Picture20.Image"), System.Drawing.Image)
        Picture20.TransparencyColor = System.Drawing.Color.Empty
        Picture20.TransparencyTolerance = 0
        TextCellType24.BackgroundImage = Picture20
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 0).CellType = TextCellType24
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 1).Value = "Other Client Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(24, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 0).ColumnSpan = 2
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 0).Value = "Tools & Settings"
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 2).Value = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(25, 3).Value = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 0).Value = "Attendance Module"
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 1).Locked = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 2).Locked = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(26, 3).Locked = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture21.Image = CType(resources.GetObject("Picture21.Image"), System.Drawing.Image)
        Picture21.TransparencyColor = System.Drawing.Color.Empty
        Picture21.TransparencyTolerance = 0
        TextCellType25.BackgroundImage = Picture21
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 0).CellType = TextCellType25
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 1).Value = "Attendance Codes."
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(27, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture22.Image = CType(resources.GetObject("Picture22.Image"), System.Drawing.Image)
        Picture22.TransparencyColor = System.Drawing.Color.Empty
        Picture22.TransparencyTolerance = 0
        TextCellType26.BackgroundImage = Picture22
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 0).CellType = TextCellType26
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 1).Value = "Attendance Manager Display Settings."
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(28, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture23.Image = CType(resources.GetObject("Picture23.Image"), System.Drawing.Image)
        Picture23.TransparencyColor = System.Drawing.Color.Empty
        Picture23.TransparencyTolerance = 0
        TextCellType27.BackgroundImage = Picture23
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 0).CellType = TextCellType27
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 1).Value = "Employee Daily Atttendance Manager."
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(29, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture24.Image = CType(resources.GetObject("Picture24.Image"), System.Drawing.Image)
        Picture24.TransparencyColor = System.Drawing.Color.Empty
        Picture24.TransparencyTolerance = 0
        TextCellType28.BackgroundImage = Picture24
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 0).CellType = TextCellType28
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 1).Value = "Request  Approval."
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(30, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture25.Image = CType(resources.GetObject("Picture25.Image"), System.Drawing.Image)
        Picture25.TransparencyColor = System.Drawing.Color.Empty
        Picture25.TransparencyTolerance = 0
        TextCellType29.BackgroundImage = Picture25
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 0).CellType = TextCellType29
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 1).Value = "Leave Management."
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(31, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture26.Image = CType(resources.GetObject("Picture26.Image"), System.Drawing.Image)
        Picture26.TransparencyColor = System.Drawing.Color.Empty
        Picture26.TransparencyTolerance = 0
        TextCellType30.BackgroundImage = Picture26
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 0).CellType = TextCellType30
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 1).Value = "Attendance Register."
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(32, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture27.Image = CType(resources.GetObject("Picture27.Image"), System.Drawing.Image)
        Picture27.TransparencyColor = System.Drawing.Color.Empty
        Picture27.TransparencyTolerance = 0
        TextCellType31.BackgroundImage = Picture27
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 0).CellType = TextCellType31
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 1).Value = "Import Attendance."
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(33, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 0).Value = "Payroll Module"
        Me.sprLevelPermissions_Sheet1.Cells.Get(34, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture28.Image = CType(resources.GetObject("Picture28.Image"), System.Drawing.Image)
        Picture28.TransparencyColor = System.Drawing.Color.Empty
        Picture28.TransparencyTolerance = 0
        TextCellType32.BackgroundImage = Picture28
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 0).CellType = TextCellType32
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 1).Value = "Define Pay Scale."
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(35, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture29.Image = CType(resources.GetObject("Picture29.Image"), System.Drawing.Image)
        Picture29.TransparencyColor = System.Drawing.Color.Empty
        Picture29.TransparencyTolerance = 0
        TextCellType33.BackgroundImage = Picture29
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 0).CellType = TextCellType33
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 1).Value = "Define TDS Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(36, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture30.Image = CType(resources.GetObject("Picture30.Image"), System.Drawing.Image)
        Picture30.TransparencyColor = System.Drawing.Color.Empty
        Picture30.TransparencyTolerance = 0
        TextCellType34.BackgroundImage = Picture30
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 0).CellType = TextCellType34
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 1).Value = "Manual Attendance Register."
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(37, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture31.Image = CType(resources.GetObject("Picture31.Image"), System.Drawing.Image)
        Picture31.TransparencyColor = System.Drawing.Color.Empty
        Picture31.TransparencyTolerance = 0
        TextCellType35.BackgroundImage = Picture31
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 0).CellType = TextCellType35
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 1).Value = "Attendance & Payment."
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(38, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture32.Image = CType(resources.GetObject("Picture32.Image"), System.Drawing.Image)
        Picture32.TransparencyColor = System.Drawing.Color.Empty
        Picture32.TransparencyTolerance = 0
        TextCellType36.BackgroundImage = Picture32
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 0).CellType = TextCellType36
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 1).Value = "Leave Management."
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(39, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 0).Value = "Salary TDS Module."
        Me.sprLevelPermissions_Sheet1.Cells.Get(40, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture33.Image = CType(resources.GetObject("Picture33.Image"), System.Drawing.Image)
        Picture33.TransparencyColor = System.Drawing.Color.Empty
        Picture33.TransparencyTolerance = 0
        TextCellType37.BackgroundImage = Picture33
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 0).CellType = TextCellType37
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 1).Value = "Define TDS Details."
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(41, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture34.Image = CType(resources.GetObject("Picture34.Image"), System.Drawing.Image)
        Picture34.TransparencyColor = System.Drawing.Color.Empty
        Picture34.TransparencyTolerance = 0
        TextCellType38.BackgroundImage = Picture34
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 0).CellType = TextCellType38
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 1).Value = "TDS Computation."
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(42, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 0).Value = "Corporate TDS Module."
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 2).Locked = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(43, 3).Locked = False
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture35.Image = CType(resources.GetObject("Picture35.Image"), System.Drawing.Image)
        Picture35.TransparencyColor = System.Drawing.Color.Empty
        Picture35.TransparencyTolerance = 0
        TextCellType39.BackgroundImage = Picture35
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 0).CellType = TextCellType39
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 1).Value = "TDS Computation."
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(44, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture36.Image = CType(resources.GetObject("Picture36.Image"), System.Drawing.Image)
        Picture36.TransparencyColor = System.Drawing.Color.Empty
        Picture36.TransparencyTolerance = 0
        TextCellType40.BackgroundImage = Picture36
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 0).CellType = TextCellType40
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 1).Value = "TCS Computation."
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(45, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture37.Image = CType(resources.GetObject("Picture37.Image"), System.Drawing.Image)
        Picture37.TransparencyColor = System.Drawing.Color.Empty
        Picture37.TransparencyTolerance = 0
        TextCellType41.BackgroundImage = Picture37
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 0).CellType = TextCellType41
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 1).Value = "Salary TDS omputation."
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(46, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 0).Value = "Income Tax Module"
        Me.sprLevelPermissions_Sheet1.Cells.Get(47, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture38.Image = CType(resources.GetObject("Picture38.Image"), System.Drawing.Image)
        Picture38.TransparencyColor = System.Drawing.Color.Empty
        Picture38.TransparencyTolerance = 0
        TextCellType42.BackgroundImage = Picture38
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 0).CellType = TextCellType42
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 1).Value = "Income Tax Computation for Organisation."
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(48, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture39.Image = CType(resources.GetObject("Picture39.Image"), System.Drawing.Image)
        Picture39.TransparencyColor = System.Drawing.Color.Empty
        Picture39.TransparencyTolerance = 0
        TextCellType43.BackgroundImage = Picture39
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 0).CellType = TextCellType43
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 1).Value = "Income Tax Computation for Employee."
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(49, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture40.Image = CType(resources.GetObject("Picture40.Image"), System.Drawing.Image)
        Picture40.TransparencyColor = System.Drawing.Color.Empty
        Picture40.TransparencyTolerance = 0
        TextCellType44.BackgroundImage = Picture40
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 0).CellType = TextCellType44
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 1).Value = "Income Tax Computation for Deductee."
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(50, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture41.Image = CType(resources.GetObject("Picture41.Image"), System.Drawing.Image)
        Picture41.TransparencyColor = System.Drawing.Color.Empty
        Picture41.TransparencyTolerance = 0
        TextCellType45.BackgroundImage = Picture41
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 0).CellType = TextCellType45
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 1).Value = "Income Tax Computation for Purchaser."
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(51, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture42.Image = CType(resources.GetObject("Picture42.Image"), System.Drawing.Image)
        Picture42.TransparencyColor = System.Drawing.Color.Empty
        Picture42.TransparencyTolerance = 0
        TextCellType46.BackgroundImage = Picture42
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 0).CellType = TextCellType46
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 1).Value = "Income Tax Computation for Other Client."
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(52, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 0).Value = "Service Tax"
        Me.sprLevelPermissions_Sheet1.Cells.Get(53, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture43.Image = CType(resources.GetObject("Picture43.Image"), System.Drawing.Image)
        Picture43.TransparencyColor = System.Drawing.Color.Empty
        Picture43.TransparencyTolerance = 0
        TextCellType47.BackgroundImage = Picture43
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 0).CellType = TextCellType47
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 1).Value = "Service Tax Computation for Organisation."
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(54, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture44.Image = CType(resources.GetObject("Picture44.Image"), System.Drawing.Image)
        Picture44.TransparencyColor = System.Drawing.Color.Empty
        Picture44.TransparencyTolerance = 0
        TextCellType48.BackgroundImage = Picture44
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 0).CellType = TextCellType48
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 1).Value = "Service Tax Computation for Other Client."
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(55, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(253, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 0).ColumnSpan = 4
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 0).ForeColor = System.Drawing.Color.BlueViolet
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 0).Value = "Reports"
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.General
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 1).Tag = "1"
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 1).Value = "Employee"
        Me.sprLevelPermissions_Sheet1.Cells.Get(56, 1).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture45.Image = CType(resources.GetObject("Picture45.Image"), System.Drawing.Image)
        Picture45.TransparencyColor = System.Drawing.Color.Empty
        Picture45.TransparencyTolerance = 0
        TextCellType49.BackgroundImage = Picture45
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 0).CellType = TextCellType49
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 1).Value = "MIS Reports."
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(57, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture46.Image = CType(resources.GetObject("Picture46.Image"), System.Drawing.Image)
        Picture46.TransparencyColor = System.Drawing.Color.Empty
        Picture46.TransparencyTolerance = 0
        TextCellType50.BackgroundImage = Picture46
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 0).CellType = TextCellType50
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 1).Value = "TDS Reports."
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(58, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 0).BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(255, Byte), Integer))
        Picture47.Image = CType(resources.GetObject("Picture47.Image"), System.Drawing.Image)
        Picture47.TransparencyColor = System.Drawing.Color.Empty
        Picture47.TransparencyTolerance = 0
        TextCellType51.BackgroundImage = Picture47
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 0).CellType = TextCellType51
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 0).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 1).Locked = True
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 1).Value = "PF Summary Report."
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 2).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.Cells.Get(59, 3).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 0).ColumnSpan = 2
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Securables"
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 1).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!)
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Securables"
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 2).Value = "Read / Write"
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Cells.Get(0, 3).Value = "Read Only"
        Me.sprLevelPermissions_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprLevelPermissions_Sheet1.ColumnHeader.DefaultStyle.Border = EmptyBorder1
        Me.sprLevelPermissions_Sheet1.ColumnHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.ColumnHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLevelPermissions_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprLevelPermissions_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprLevelPermissions_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.White
        Me.sprLevelPermissions_Sheet1.Columns.Get(0).Label = "Securables"
        Me.sprLevelPermissions_Sheet1.Columns.Get(0).Locked = True
        Me.sprLevelPermissions_Sheet1.Columns.Get(0).Width = 19.0!
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).BackColor = System.Drawing.Color.White
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).ForeColor = System.Drawing.Color.Black
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Left
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).Label = "Securables"
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).Locked = True
        Me.sprLevelPermissions_Sheet1.Columns.Get(1).Width = 326.0!
        Me.sprLevelPermissions_Sheet1.Columns.Get(2).BackColor = System.Drawing.Color.White
        CheckBoxCellType2.Picture.True = CType(resources.GetObject("resource.True1"), System.Drawing.Image)
        Me.sprLevelPermissions_Sheet1.Columns.Get(2).CellType = CheckBoxCellType2
        Me.sprLevelPermissions_Sheet1.Columns.Get(2).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Columns.Get(2).Label = "Read / Write"
        Me.sprLevelPermissions_Sheet1.Columns.Get(2).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Columns.Get(2).Width = 84.0!
        Me.sprLevelPermissions_Sheet1.Columns.Get(3).BackColor = System.Drawing.Color.White
        CheckBoxCellType3.Picture.True = CType(resources.GetObject("resource.True2"), System.Drawing.Image)
        Me.sprLevelPermissions_Sheet1.Columns.Get(3).CellType = CheckBoxCellType3
        Me.sprLevelPermissions_Sheet1.Columns.Get(3).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Columns.Get(3).Label = "Read Only"
        Me.sprLevelPermissions_Sheet1.Columns.Get(3).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.Center
        Me.sprLevelPermissions_Sheet1.Columns.Get(3).Width = 76.0!
        Me.sprLevelPermissions_Sheet1.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLevelPermissions_Sheet1.DefaultStyle.Parent = "DataAreaDefault"
        Me.sprLevelPermissions_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprLevelPermissions_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.Transparent
        Me.sprLevelPermissions_Sheet1.RowHeader.DefaultStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.RowHeader.DefaultStyle.ForeColor = System.Drawing.Color.Black
        Me.sprLevelPermissions_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprLevelPermissions_Sheet1.RowHeader.Visible = False
        Me.sprLevelPermissions_Sheet1.Rows.Get(0).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Rows.Get(0).VerticalAlignment = FarPoint.Win.Spread.CellVerticalAlignment.General
        Me.sprLevelPermissions_Sheet1.Rows.Get(10).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprLevelPermissions_Sheet1.Rows.Get(25).Height = 19.0!
        Me.sprLevelPermissions_Sheet1.Rows.Get(56).Height = 19.0!
        Me.sprLevelPermissions_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.Gainsboro
        Me.sprLevelPermissions_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprLevelPermissions_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(9, 30)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(77, 15)
        Me.Label4.TabIndex = 81
        Me.Label4.Text = "Access Level"
        '
        'cboPermissionLevels
        '
        Me.cboPermissionLevels.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboPermissionLevels.ForeColor = System.Drawing.Color.BlueViolet
        Me.cboPermissionLevels.FormattingEnabled = True
        Me.cboPermissionLevels.Items.AddRange(New Object() {"Level 1", "Level 2", "Level 3", "Level 4"})
        Me.cboPermissionLevels.Location = New System.Drawing.Point(92, 27)
        Me.cboPermissionLevels.Name = "cboPermissionLevels"
        Me.cboPermissionLevels.Size = New System.Drawing.Size(199, 23)
        Me.cboPermissionLevels.TabIndex = 80
        Me.ToolTip1.SetToolTip(Me.cboPermissionLevels, "Access Level List.")
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(16, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 15)
        Me.Label3.TabIndex = 93
        '
        'Panel1
        '
        Me.Panel1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1016, 34)
        Me.Panel1.TabIndex = 17
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(383, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(251, 15)
        Me.Label6.TabIndex = 90
        Me.Label6.Text = "Access Control and User Management"
        '
        'grpuserPermissions
        '
        Me.grpuserPermissions.Controls.Add(Me.grpPermittedBranch)
        Me.grpuserPermissions.Controls.Add(Me.lblSelectAll)
        Me.grpuserPermissions.Controls.Add(Me.lblUserHead)
        Me.grpuserPermissions.Controls.Add(Me.btnExit)
        Me.grpuserPermissions.Controls.Add(Me.btnApply)
        Me.grpuserPermissions.Controls.Add(Me.sprUserpermissions)
        Me.grpuserPermissions.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpuserPermissions.Location = New System.Drawing.Point(127, 37)
        Me.grpuserPermissions.Name = "grpuserPermissions"
        Me.grpuserPermissions.Size = New System.Drawing.Size(762, 621)
        Me.grpuserPermissions.TabIndex = 94
        Me.grpuserPermissions.TabStop = False
        '
        'grpPermittedBranch
        '
        Me.grpPermittedBranch.Controls.Add(Me.lnlSelectAllBranch)
        Me.grpPermittedBranch.Controls.Add(Me.btnCloseBranch)
        Me.grpPermittedBranch.Controls.Add(Me.btnPermit)
        Me.grpPermittedBranch.Controls.Add(Me.lblBranchHeading)
        Me.grpPermittedBranch.Controls.Add(Me.sprBranchList)
        Me.grpPermittedBranch.Location = New System.Drawing.Point(120, 157)
        Me.grpPermittedBranch.Name = "grpPermittedBranch"
        Me.grpPermittedBranch.Size = New System.Drawing.Size(506, 306)
        Me.grpPermittedBranch.TabIndex = 93
        Me.grpPermittedBranch.TabStop = False
        Me.grpPermittedBranch.Visible = False
        '
        'lnlSelectAllBranch
        '
        Me.lnlSelectAllBranch.AutoSize = True
        Me.lnlSelectAllBranch.BackColor = System.Drawing.Color.Transparent
        Me.lnlSelectAllBranch.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lnlSelectAllBranch.Location = New System.Drawing.Point(6, 268)
        Me.lnlSelectAllBranch.Name = "lnlSelectAllBranch"
        Me.lnlSelectAllBranch.Size = New System.Drawing.Size(67, 15)
        Me.lnlSelectAllBranch.TabIndex = 95
        Me.lnlSelectAllBranch.TabStop = True
        Me.lnlSelectAllBranch.Text = "Select All"
        '
        'btnCloseBranch
        '
        Me.btnCloseBranch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnCloseBranch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnCloseBranch.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnCloseBranch.Location = New System.Drawing.Point(439, 268)
        Me.btnCloseBranch.Name = "btnCloseBranch"
        Me.btnCloseBranch.Size = New System.Drawing.Size(61, 27)
        Me.btnCloseBranch.TabIndex = 94
        Me.btnCloseBranch.Text = "&Close"
        Me.btnCloseBranch.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnCloseBranch, "Click here to exit")
        Me.btnCloseBranch.UseVisualStyleBackColor = True
        '
        'btnPermit
        '
        Me.btnPermit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnPermit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnPermit.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnPermit.Location = New System.Drawing.Point(376, 268)
        Me.btnPermit.Name = "btnPermit"
        Me.btnPermit.Size = New System.Drawing.Size(61, 27)
        Me.btnPermit.TabIndex = 93
        Me.btnPermit.Text = "&Permit"
        Me.btnPermit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnPermit, "Click here to save user's permitted orgnisations & their access level.")
        Me.btnPermit.UseVisualStyleBackColor = True
        '
        'lblBranchHeading
        '
        Me.lblBranchHeading.AutoSize = True
        Me.lblBranchHeading.BackColor = System.Drawing.Color.Transparent
        Me.lblBranchHeading.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBranchHeading.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblBranchHeading.Location = New System.Drawing.Point(6, 11)
        Me.lblBranchHeading.Name = "lblBranchHeading"
        Me.lblBranchHeading.Size = New System.Drawing.Size(251, 15)
        Me.lblBranchHeading.TabIndex = 92
        Me.lblBranchHeading.Text = "Access Control and User Management"
        '
        'sprBranchList
        '
        Me.sprBranchList.About = "3.0.2004.2005"
        Me.sprBranchList.AccessibleDescription = "sprBranchList, Sheet1, Row 0, Column 0, "
        Me.sprBranchList.BackColor = System.Drawing.Color.Transparent
        Me.sprBranchList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprBranchList.ButtonDrawMode = FarPoint.Win.Spread.ButtonDrawModes.CurrentRow
        Me.sprBranchList.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.Never
        Me.sprBranchList.Location = New System.Drawing.Point(0, 37)
        Me.sprBranchList.Name = "sprBranchList"
        Me.sprBranchList.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprBranchList.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprBranchList_Sheet1})
        Me.sprBranchList.Size = New System.Drawing.Size(505, 228)
        Me.sprBranchList.TabIndex = 82
        TextTipAppearance4.BackColor = System.Drawing.SystemColors.Info
        TextTipAppearance4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextTipAppearance4.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprBranchList.TextTipAppearance = TextTipAppearance4
        '
        'sprBranchList_Sheet1
        '
        Me.sprBranchList_Sheet1.Reset()
        Me.sprBranchList_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprBranchList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprBranchList_Sheet1.ColumnCount = 2
        Me.sprBranchList_Sheet1.RowCount = 10
        Me.sprBranchList_Sheet1.Cells.Get(0, 1).Value = True
        Me.sprBranchList_Sheet1.ColumnHeader.Cells.Get(0, 0).Value = "Branch"
        Me.sprBranchList_Sheet1.ColumnHeader.Cells.Get(0, 1).Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprBranchList_Sheet1.ColumnHeader.Cells.Get(0, 1).Value = "Permit"
        Me.sprBranchList_Sheet1.ColumnHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprBranchList_Sheet1.ColumnHeader.DefaultStyle.Parent = "HeaderDefault"
        Me.sprBranchList_Sheet1.ColumnHeader.Rows.Get(0).Height = 24.0!
        Me.sprBranchList_Sheet1.Columns.Get(0).BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprBranchList_Sheet1.Columns.Get(0).Label = "Branch"
        Me.sprBranchList_Sheet1.Columns.Get(0).Width = 330.0!
        CheckBoxCellType4.Picture.True = CType(resources.GetObject("resource.True3"), System.Drawing.Image)
        Me.sprBranchList_Sheet1.Columns.Get(1).CellType = CheckBoxCellType4
        Me.sprBranchList_Sheet1.Columns.Get(1).HorizontalAlignment = FarPoint.Win.Spread.CellHorizontalAlignment.Center
        Me.sprBranchList_Sheet1.Columns.Get(1).Label = "Permit"
        Me.sprBranchList_Sheet1.Columns.Get(1).Width = 126.0!
        Me.sprBranchList_Sheet1.RowHeader.Columns.Default.Resizable = True
        Me.sprBranchList_Sheet1.RowHeader.Columns.Get(0).Width = 30.0!
        Me.sprBranchList_Sheet1.RowHeader.DefaultStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprBranchList_Sheet1.RowHeader.DefaultStyle.Parent = "RowHeaderDefault"
        Me.sprBranchList_Sheet1.SheetCornerStyle.BackColor = System.Drawing.Color.FromArgb(CType(CType(241, Byte), Integer), CType(CType(254, Byte), Integer), CType(CType(252, Byte), Integer))
        Me.sprBranchList_Sheet1.SheetCornerStyle.Parent = "CornerDefault"
        Me.sprBranchList_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblSelectAll
        '
        Me.lblSelectAll.AutoSize = True
        Me.lblSelectAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSelectAll.Location = New System.Drawing.Point(670, 30)
        Me.lblSelectAll.Name = "lblSelectAll"
        Me.lblSelectAll.Size = New System.Drawing.Size(67, 15)
        Me.lblSelectAll.TabIndex = 92
        Me.lblSelectAll.TabStop = True
        Me.lblSelectAll.Text = "Select All"
        '
        'lblUserHead
        '
        Me.lblUserHead.AutoSize = True
        Me.lblUserHead.BackColor = System.Drawing.Color.Transparent
        Me.lblUserHead.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblUserHead.ForeColor = System.Drawing.Color.BlueViolet
        Me.lblUserHead.Location = New System.Drawing.Point(247, 16)
        Me.lblUserHead.Name = "lblUserHead"
        Me.lblUserHead.Size = New System.Drawing.Size(251, 15)
        Me.lblUserHead.TabIndex = 91
        Me.lblUserHead.Text = "Access Control and User Management"
        '
        'btnExit
        '
        Me.btnExit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnExit.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnExit.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnExit.Location = New System.Drawing.Point(696, 571)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(61, 27)
        Me.btnExit.TabIndex = 82
        Me.btnExit.Text = "E&xit"
        Me.btnExit.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnExit, "Click here to exit")
        Me.btnExit.UseVisualStyleBackColor = True
        '
        'btnApply
        '
        Me.btnApply.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btnApply.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnApply.ForeColor = System.Drawing.Color.BlueViolet
        Me.btnApply.Location = New System.Drawing.Point(633, 571)
        Me.btnApply.Name = "btnApply"
        Me.btnApply.Size = New System.Drawing.Size(61, 27)
        Me.btnApply.TabIndex = 81
        Me.btnApply.Text = "&Apply"
        Me.btnApply.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.ToolTip1.SetToolTip(Me.btnApply, "Click here to save user's permitted orgnisations & their access level.")
        Me.btnApply.UseVisualStyleBackColor = True
        '
        'ToolTip1
        '
        Me.ToolTip1.BackColor = System.Drawing.Color.Honeydew
        Me.ToolTip1.ForeColor = System.Drawing.Color.BlueViolet
        '
        'frmEnterPrizePermissionSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.ClientSize = New System.Drawing.Size(1016, 741)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.grpDefinedUsers)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.grpuserPermissions)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEnterPrizePermissionSettings"
        Me.grpDefinedUsers.ResumeLayout(False)
        Me.grpDefinedUsers.PerformLayout()
        CType(Me.sprUserList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprUserList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprUserpermissions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprUserpermissions_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.sprLevelPermissions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprLevelPermissions_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grpuserPermissions.ResumeLayout(False)
        Me.grpuserPermissions.PerformLayout()
        Me.grpPermittedBranch.ResumeLayout(False)
        Me.grpPermittedBranch.PerformLayout()
        CType(Me.sprBranchList, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.sprBranchList_Sheet1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
