Partial Class frmESalaryTransfer
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim TipAppearance1 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType1 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType2 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType3 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType4 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType5 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType6 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType7 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType8 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TipAppearance2 As FarPoint.Win.Spread.TipAppearance = New FarPoint.Win.Spread.TipAppearance
        Dim TextCellType9 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType10 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType11 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType12 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType13 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType14 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType15 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType16 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType17 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType18 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType19 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType20 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType21 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType22 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType23 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType24 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType25 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType26 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType27 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType28 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType29 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType30 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType31 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType32 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType33 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType34 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType35 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType36 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType37 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType38 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType39 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType40 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType41 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType42 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType43 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType44 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType45 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType46 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType47 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType48 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType49 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType50 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType51 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType52 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType53 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType54 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType55 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType56 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType57 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType58 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType59 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType60 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType61 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType62 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType63 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType64 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType65 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType66 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType67 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType68 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType69 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType70 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType71 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType72 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType73 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType74 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType75 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType76 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType77 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType78 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType79 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType80 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType81 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType82 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType83 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType84 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType85 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType86 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType87 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType88 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType89 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType90 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType91 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType92 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType93 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType94 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType95 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType96 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType97 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType98 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType99 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType100 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType101 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType102 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType103 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType104 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType105 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType106 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType107 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType108 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType109 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType110 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType111 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType112 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType113 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType114 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType115 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType116 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType117 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType118 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType119 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType120 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType121 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType122 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType123 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType124 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType125 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType126 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType127 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType128 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType129 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType130 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType131 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType132 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType133 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType134 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType135 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType136 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType137 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType138 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType139 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType140 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType141 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType142 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType143 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType144 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType145 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType146 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType147 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType148 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType149 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType150 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType151 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType152 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType153 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType154 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType155 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType156 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType157 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType158 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType159 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType160 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType161 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType162 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType163 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType164 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType165 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType166 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType167 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType168 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType169 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType170 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType171 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType172 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType173 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType174 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType175 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType176 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType177 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType178 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType179 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType180 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType181 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType182 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType183 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType184 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType185 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType186 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType187 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType188 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType189 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType190 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType191 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType192 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType193 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType194 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType195 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType196 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType197 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType198 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType199 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType200 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType201 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType202 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType203 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType204 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType205 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType206 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType207 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Dim TextCellType208 As FarPoint.Win.Spread.CellType.TextCellType = New FarPoint.Win.Spread.CellType.TextCellType
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cboBankList1 = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.sprEtransferFile = New FarPoint.Win.Spread.FpSpread()
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ExportToExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintSheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.sprEtransferFile_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.lblFileName = New System.Windows.Forms.Label()
        Me.sprFile = New FarPoint.Win.Spread.FpSpread()
        Me.sprFile_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.sprFile2 = New FarPoint.Win.Spread.FpSpread()
        Me.sprFile2_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.optFormat1 = New System.Windows.Forms.RadioButton()
        Me.optFormat2 = New System.Windows.Forms.RadioButton()
        Me.optFormat3 = New System.Windows.Forms.RadioButton()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.sprFile3 = New FarPoint.Win.Spread.FpSpread()
        Me.sprFile3_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.cboOperator = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.sprSaraswatBank = New FarPoint.Win.Spread.FpSpread()
        Me.sprSaraswatBank_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.optFormat4 = New System.Windows.Forms.RadioButton()
        Me.sprFile4 = New FarPoint.Win.Spread.FpSpread()
        Me.sprFile4_Sheet1 = New FarPoint.Win.Spread.SheetView()
        Me.GroupBox1.SuspendLayout()
        CType(Me.sprEtransferFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.sprEtransferFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile2_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile3_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSaraswatBank, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprSaraswatBank_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.sprFile4_Sheet1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cboBankList1)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(1, 4)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(987, 43)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'cboBankList1
        '
        Me.cboBankList1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboBankList1.FormattingEnabled = True
        Me.cboBankList1.Location = New System.Drawing.Point(341, 11)
        Me.cboBankList1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cboBankList1.Name = "cboBankList1"
        Me.cboBankList1.Size = New System.Drawing.Size(627, 24)
        Me.cboBankList1.TabIndex = 55
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(1, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(314, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Select Account No. from which to Transfer"
        '
        'sprEtransferFile
        '
        Me.sprEtransferFile.About = "3.0.2004.2005"
        Me.sprEtransferFile.AccessibleDescription = "sprEtransferFile, Sheet1, Row 0, Column 0, "
        Me.sprEtransferFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprEtransferFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprEtransferFile.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprEtransferFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprEtransferFile.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprEtransferFile.Location = New System.Drawing.Point(4, 100)
        Me.sprEtransferFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprEtransferFile.Name = "sprEtransferFile"
        Me.sprEtransferFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprEtransferFile.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprEtransferFile_Sheet1})
        Me.sprEtransferFile.Size = New System.Drawing.Size(799, 603)
        Me.sprEtransferFile.TabIndex = 2
        TipAppearance1.BackColor = System.Drawing.SystemColors.Info
        TipAppearance1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance1.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprEtransferFile.TextTipAppearance = TipAppearance1
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExportToExcelToolStripMenuItem, Me.PrintSheetToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(178, 48)
        '
        'ExportToExcelToolStripMenuItem
        '
        Me.ExportToExcelToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ExportToExcelToolStripMenuItem.Name = "ExportToExcelToolStripMenuItem"
        Me.ExportToExcelToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.ExportToExcelToolStripMenuItem.Text = "Export to Excel"
        '
        'PrintSheetToolStripMenuItem
        '
        Me.PrintSheetToolStripMenuItem.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PrintSheetToolStripMenuItem.Name = "PrintSheetToolStripMenuItem"
        Me.PrintSheetToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.PrintSheetToolStripMenuItem.Text = "Print Sheet"
        '
        'sprEtransferFile_Sheet1
        '
        Me.sprEtransferFile_Sheet1.Reset()
        Me.sprEtransferFile_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprEtransferFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprEtransferFile_Sheet1.ColumnCount = 8
        Me.sprEtransferFile_Sheet1.Cells.Get(0, 5).ColumnSpan = 3
        Me.sprEtransferFile_Sheet1.ColumnHeader.Visible = False
        Me.sprEtransferFile_Sheet1.Columns.Get(0).CellType = TextCellType1
        Me.sprEtransferFile_Sheet1.Columns.Get(0).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(0).Width = 100.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(1).CellType = TextCellType2
        Me.sprEtransferFile_Sheet1.Columns.Get(1).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(1).Width = 157.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(2).CellType = TextCellType3
        Me.sprEtransferFile_Sheet1.Columns.Get(2).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(2).Width = 43.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(3).CellType = TextCellType4
        Me.sprEtransferFile_Sheet1.Columns.Get(3).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(3).Width = 32.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(4).CellType = TextCellType5
        Me.sprEtransferFile_Sheet1.Columns.Get(4).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(4).Width = 142.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(5).CellType = TextCellType6
        Me.sprEtransferFile_Sheet1.Columns.Get(5).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(5).Width = 23.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(6).CellType = TextCellType7
        Me.sprEtransferFile_Sheet1.Columns.Get(6).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(6).Width = 18.0!
        Me.sprEtransferFile_Sheet1.Columns.Get(7).CellType = TextCellType8
        Me.sprEtransferFile_Sheet1.Columns.Get(7).Locked = True
        Me.sprEtransferFile_Sheet1.Columns.Get(7).Width = 61.0!
        Me.sprEtransferFile_Sheet1.HorizontalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEtransferFile_Sheet1.RowHeader.Columns.Default.Resizable = False
        Me.sprEtransferFile_Sheet1.RowHeader.Visible = False
        Me.sprEtransferFile_Sheet1.VerticalGridLine = New FarPoint.Win.Spread.GridLine(FarPoint.Win.Spread.GridLineType.Flat, System.Drawing.Color.Transparent)
        Me.sprEtransferFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.A1
        '
        'lblFileName
        '
        Me.lblFileName.AutoSize = True
        Me.lblFileName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblFileName.ForeColor = System.Drawing.Color.Red
        Me.lblFileName.Location = New System.Drawing.Point(3, 59)
        Me.lblFileName.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblFileName.Name = "lblFileName"
        Me.lblFileName.Size = New System.Drawing.Size(231, 18)
        Me.lblFileName.TabIndex = 3
        Me.lblFileName.Text = "Your Text File is created on - "
        '
        'sprFile
        '
        Me.sprFile.About = "3.0.2004.2005"
        Me.sprFile.AccessibleDescription = "sprFile, Sheet1, Row 0, Column 0, "
        Me.sprFile.BackColor = System.Drawing.Color.WhiteSmoke
        Me.sprFile.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sprFile.ContextMenuStrip = Me.ContextMenuStrip1
        Me.sprFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.sprFile.HorizontalScrollBarPolicy = FarPoint.Win.Spread.ScrollBarPolicy.AsNeeded
        Me.sprFile.Location = New System.Drawing.Point(7, 98)
        Me.sprFile.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sprFile.Name = "sprFile"
        Me.sprFile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.sprFile.Sheets.AddRange(New FarPoint.Win.Spread.SheetView() {Me.sprFile_Sheet1})
        Me.sprFile.Size = New System.Drawing.Size(817, 603)
        Me.sprFile.TabIndex = 4
        TipAppearance2.BackColor = System.Drawing.SystemColors.Info
        TipAppearance2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TipAppearance2.ForeColor = System.Drawing.SystemColors.InfoText
        Me.sprFile.TextTipAppearance = TipAppearance2
        '
        'sprFile_Sheet1
        '
        Me.sprFile_Sheet1.Reset()
        Me.sprFile_Sheet1.SheetName = "Sheet1"
        '  Formulas and custom names must be loaded with R1C1 reference style
        Me.sprFile_Sheet1.ReferenceStyle = FarPoint.Win.Spread.Model.ReferenceStyle.R1C1
        Me.sprFile_Sheet1.ColumnCount = 3
        Me.sprFile_Sheet1.Cells.Get(0, 0).CellType = TextCellType9
        Me.sprFile_Sheet1.Cells.Get(1, 0).CellType = TextCellType10
        Me.sprFile_Sheet1.Cells.Get(2, 0).CellType = TextCellType11
        Me.sprFile_Sheet1.Cells.Get(3, 0).CellType = TextCellType12
        Me.sprFile_Sheet1.Cells.Get(4, 0).CellType = TextCellType13
        Me.sprFile_Sheet1.Cells.Get(5, 0).CellType = TextCellType14
        Me.sprFile_Sheet1.Cells.Get(6, 0).CellType = TextCellType15
        Me.sprFile_Sheet1.Cells.Get(7, 0).CellType = TextCellType16
        Me.sprFile_Sheet1.Cells.Get(8, 0).CellType = TextCellType17
        Me.sprFile_Sheet1.Cells.Get(9, 0).CellType = TextCellType18
        Me.sprFile_Sheet1.Cells.Get(10, 0).CellType = TextCellType19
        Me.sprFile_Sheet1.Cells.Get(11, 0).CellType = TextCellType20
        Me.sprFile_Sheet1.Cells.Get(12, 0).CellType = TextCellType21
        Me.sprFile_Sheet1.Cells.Get(13, 0).CellType = TextCellType22
        Me.sprFile_Sheet1.Cells.Get(14, 0).CellType = TextCellType23
        Me.sprFile_Sheet1.Cells.Get(15, 0).CellType = TextCellType24
        Me.sprFile_Sheet1.Cells.Get(16, 0).CellType = TextCellType25
        Me.sprFile_Sheet1.Cells.Get(17, 0).CellType = TextCellType26
        Me.sprFile_Sheet1.Cells.Get(18, 0).CellType = TextCellType27
        Me.sprFile_Sheet1.Cells.Get(19, 0).CellType = TextCellType28
        Me.sprFile_Sheet1.Cells.Get(20, 0).CellType = TextCellType29
        Me.sprFile_Sheet1.Cells.Get(21, 0).CellType = TextCellType30
        Me.sprFile_Sheet1.Cells.Get(22, 0).CellType = TextCellType31
        Me.sprFile_Sheet1.Cells.Get(23, 0).CellType = TextCellType32
        Me.sprFile_Sheet1.Cells.Get(24, 0).CellType = TextCellType33
        Me.sprFile_Sheet1.Cells.Get(25, 0).CellType = TextCellType34
        Me.sprFile_Sheet1.Cells.Get(26, 0).CellType = TextCellType35
        Me.sprFile_Sheet1.Cells.Get(27, 0).CellType = TextCellType36
        Me.sprFile_Sheet1.Cells.Get(28, 0).CellType = TextCellType37
        Me.sprFile_Sheet1.Cells.Get(29, 0).CellType = TextCellType38
        Me.sprFile_Sheet1.Cells.Get(30, 0).CellType = TextCellType39
        Me.sprFile_Sheet1.Cells.Get(31, 0).CellType = TextCellType40
        Me.sprFile_Sheet1.Cells.Get(32, 0).CellType = TextCellType41
        Me.sprFile_Sheet1.Cells.Get(33, 0).CellType = TextCellType42
        Me.sprFile_Sheet1.Cells.Get(34, 0).CellType = TextCellType43
        Me.sprFile_Sheet1.Cells.Get(35, 0).CellType = TextCellType44
        Me.sprFile_Sheet1.Cells.Get(36, 0).CellType = TextCellType45
        Me.sprFile_Sheet1.Cells.Get(37, 0).CellType = TextCellType46
        Me.sprFile_Sheet1.Cells.Get(38, 0).CellType = TextCellType47
        Me.sprFile_Sheet1.Cells.Get(39, 0).CellType = TextCellType48
        Me.sprFile_Sheet1.Cells.Get(40, 0).CellType = TextCellType49
        Me.sprFile_Sheet1.Cells.Get(41, 0).CellType = TextCellType50
        Me.sprFile_Sheet1.Cells.Get(42, 0).CellType = TextCellType51
        Me.sprFile_Sheet1.Cells.Get(43, 0).CellType = TextCellType52
        Me.sprFile_Sheet1.Cells.Get(44, 0).CellType = TextCellType53
        Me.sprFile_Sheet1.Cells.Get(45, 0).CellType = TextCellType54
        Me.sprFile_Sheet1.Cells.Get(46, 0).CellType = TextCellType55
        Me.sprFile_Sheet1.Cells.Get(47, 0).CellType = TextCellType56
        Me.sprFile_Sheet1.Cells.Get(48, 0).CellType = TextCellType57
        Me.sprFile_Sheet1.Cells.Get(49, 0).CellType = TextCellType58
        Me.sprFile_Sheet1.Cells.Get(50, 0).CellType = TextCellType59
        Me.sprFile_Sheet1.Cells.Get(51, 0).CellType = TextCellType60
        Me.sprFile_Sheet1.Cells.Get(52, 0).CellType = TextCellType61
        Me.sprFile_Sheet1.Cells.Get(53, 0).CellType = TextCellType62
        Me.sprFile_Sheet1.Cells.Get(54, 0).CellType = TextCellType63
        Me.sprFile_Sheet1.Cells.Get(55, 0).CellType = TextCellType64
        Me.sprFile_Sheet1.Cells.Get(56, 0).CellType = TextCellType65
        Me.sprFile_Sheet1.Cells.Get(57, 0).CellType = TextCellType66
        Me.sprFile_Sheet1.Cells.Get(58, 0).CellType = TextCellType67
        Me.sprFile_Sheet1.Cells.Get(59, 0).CellType = TextCellType68
        Me.sprFile_Sheet1.Cells.Get(60, 0).CellType = TextCellType69
        Me.sprFile_Sheet1.Cells.Get(61, 0).CellType = TextCellType70
        Me.sprFile_Sheet1.Cells.Get(62, 0).CellType = TextCellType71
        Me.sprFile_Sheet1.Cells.Get(63, 0).CellType = TextCellType72
        Me.sprFile_Sheet1.Cells.Get(64, 0).CellType = TextCellType73
        Me.sprFile_Sheet1.Cells.Get(65, 0).CellType = TextCellType74
        Me.sprFile_Sheet1.Cells.Get(66, 0).CellType = TextCellType75
        Me.sprFile_Sheet1.Cells.Get(67, 0).CellType = TextCellType76
        Me.sprFile_Sheet1.Cells.Get(68, 0).CellType = TextCellType77
        Me.sprFile_Sheet1.Cells.Get(69, 0).CellType = TextCellType78
        Me.sprFile_Sheet1.Cells.Get(70, 0).CellType = TextCellType79
        Me.sprFile_Sheet1.Cells.Get(71, 0).CellType = TextCellType80
        Me.sprFile_Sheet1.Cells.Get(72, 0).CellType = TextCellType81
        Me.sprFile_Sheet1.Cells.Get(73, 0).CellType = TextCellType82
        Me.sprFile_Sheet1.Cells.Get(74, 0).CellType = TextCellType83
        Me.sprFile_Sheet1.Cells.Get(75, 0).CellType = TextCellType84
        Me.sprFile_Sheet1.Cells.Get(76, 0).CellType = TextCellType85
        Me.sprFile_Sheet1.Cells.Get(77, 0).CellType = TextCellType86
        Me.sprFile_Sheet1.Cells.Get(78, 0).CellType = TextCellType87
        Me.sprFile_Sheet1.Cells.Get(79, 0).CellType = TextCellType88
        Me.sprFile_Sheet1.Cells.Get(80, 0).CellType = TextCellType89
        Me.sprFile_Sheet1.Cells.Get(81, 0).CellType = TextCellType90
        Me.sprFile_Sheet1.Cells.Get(82, 0).CellType = TextCellType91
        Me.sprFile_Sheet1.Cells.Get(83, 0).CellType = TextCellType92
        Me.sprFile_Sheet1.Cells.Get(84, 0).CellType = TextCellType93
        Me.sprFile_Sheet1.Cells.Get(85, 0).CellType = TextCellType94
        Me.sprFile_Sheet1.Cells.Get(86, 0).CellType = TextCellType95
        Me.sprFile_Sheet1.Cells.Get(87, 0).CellType = TextCellType96
        Me.sprFile_Sheet1.Cells.Get(88, 0).CellType = TextCellType97
        Me.sprFile_Sheet1.Cells.Get(89, 0).CellType = TextCellType98
        Me.sprFile_Sheet1.Cells.Get(90, 0).CellType = TextCellType99
        Me.sprFile_Sheet1.Cells.Get(91, 0).CellType = TextCellType100
        Me.sprFile_Sheet1.Cells.Get(92, 0).CellType = TextCellType101
        Me.sprFile_Sheet1.Cells.Get(93, 0).CellType = TextCellType102
        Me.sprFile_Sheet1.Cells.Get(94, 0).CellType = TextCellType103
        Me.sprFile_Sheet1.Cells.Get(95, 0).CellType = TextCellType104
        Me.sprFile_Sheet1.Cells.Get(96, 0).CellType = TextCellType105
        Me.sprFile_Sheet1.Cells.Get(97, 0).CellType = TextCellType106
        Me.sprFile_Sheet1.Cells.Get(98, 0).CellType = TextCellType107
        Me.sprFile_Sheet1.Cells.Get(99, 0).CellType = TextCellType108
        Me.sprFile_Sheet1.Cells.Get(100, 0).CellType = TextCellType109
        Me.sprFile_Sheet1.Cells.Get(101, 0).CellType = TextCellType110
        Me.sprFile_Sheet1.Cells.Get(102, 0).CellType = TextCellType111
        Me.sprFile_Sheet1.Cells.Get(103, 0).CellType = TextCellType112
        Me.sprFile_Sheet1.Cells.Get(104, 0).CellType = TextCellType113
        Me.sprFile_Sheet1.Cells.Get(105, 0).CellType = TextCellType114
        Me.sprFile_Sheet1.Cells.Get(106, 0).CellType = TextCellType115
        Me.sprFile_Sheet1.Cells.Get(107, 0).CellType = TextCellType116
        Me.sprFile_Sheet1.Cells.Get(108, 0).CellType = TextCellType117
        Me.sprFile_Sheet1.Cells.Get(109, 0).CellType = TextCellType118
        Me.sprFile_Sheet1.Cells.Get(110, 0).CellType = TextCellType119
        Me.sprFile_Sheet1.Cells.Get(111, 0).CellType = TextCellType120
        Me.sprFile_Sheet1.Cells.Get(112, 0).CellType = TextCellType121
        Me.sprFile_Sheet1.Cells.Get(113, 0).CellType = TextCellType122
        Me.sprFile_Sheet1.Cells.Get(114, 0).CellType = TextCellType123
        Me.sprFile_Sheet1.Cells.Get(115, 0).CellType = TextCellType124
        Me.sprFile_Sheet1.Cells.Get(116, 0).CellType = TextCellType125
        Me.sprFile_Sheet1.Cells.Get(117, 0).CellType = TextCellType126
        Me.sprFile_Sheet1.Cells.Get(118, 0).CellType = TextCellType127
        Me.sprFile_Sheet1.Cells.Get(119, 0).CellType = TextCellType128
        Me.sprFile_Sheet1.Cells.Get(120, 0).CellType = TextCellType129
        Me.sprFile_Sheet1.Cells.Get(121, 0).CellType = TextCellType130
        Me.sprFile_Sheet1.Cells.Get(122, 0).CellType = TextCellType131
        Me.sprFile_Sheet1.Cells.Get(123, 0).CellType = TextCellType132
        Me.sprFile_Sheet1.Cells.Get(124, 0).CellType = TextCellType133
        Me.sprFile_Sheet1.Cells.Get(125, 0).CellType = TextCellType134
        Me.sprFile_Sheet1.Cells.Get(126, 0).CellType = TextCellType135
        Me.sprFile_Sheet1.Cells.Get(127, 0).CellType = TextCellType136
        Me.sprFile_Sheet1.Cells.Get(128, 0).CellType = TextCellType137
        Me.sprFile_Sheet1.Cells.Get(129, 0).CellType = TextCellType138
        Me.sprFile_Sheet1.Cells.Get(130, 0).CellType = TextCellType139
        Me.sprFile_Sheet1.Cells.Get(131, 0).CellType = TextCellType140
        Me.sprFile_Sheet1.Cells.Get(132, 0).CellType = TextCellType141
        Me.sprFile_Sheet1.Cells.Get(133, 0).CellType = TextCellType142
        Me.sprFile_Sheet1.Cells.Get(134, 0).CellType = TextCellType143
        Me.sprFile_Sheet1.Cells.Get(135, 0).CellType = TextCellType144
        Me.sprFile_Sheet1.Cells.Get(136, 0).CellType = TextCellType145
        Me.sprFile_Sheet1.Cells.Get(137, 0).CellType = TextCellType146
        Me.sprFile_Sheet1.Cells.Get(138, 0).CellType = TextCellType147
        Me.sprFile_Sheet1.Cells.Get(139, 0).CellType = TextCellType148
        Me.sprFile_Sheet1.Cells.Get(140, 0).CellType = TextCellType149
        Me.sprFile_Sheet1.Cells.Get(141, 0).CellType = TextCellType150
        Me.sprFile_Sheet1.Cells.Get(142, 0).CellType = TextCellType151
        Me.sprFile_Sheet1.Cells.Get(143, 0).CellType = TextCellType152
        Me.sprFile_Sheet1.Cells.Get(144, 0).CellType = TextCellType153
        Me.sprFile_Sheet1.Cells.Get(145, 0).CellType = TextCellType154
        Me.sprFile_Sheet1.Cells.Get(146, 0).CellType = TextCellType155
        Me.sprFile_Sheet1.Cells.Get(147, 0).CellType = TextCellType156
        Me.sprFile_Sheet1.Cells.Get(148, 0).CellType = TextCellType157
        Me.sprFile_Sheet1.Cells.Get(149, 0).CellType = TextCellType158
        Me.sprFile_Sheet1.Cells.Get(150, 0).CellType = TextCellType159
        Me.sprFile_Sheet1.Cells.Get(151, 0).CellType = TextCellType160
        Me.sprFile_Sheet1.Cells.Get(152, 0).CellType = TextCellType161
        Me.sprFile_Sheet1.Cells.Get(153, 0).CellType = TextCellType162
        Me.sprFile_Sheet1.Cells.Get(154, 0).CellType = TextCellType163
        Me.sprFile_Sheet1.Cells.Get(155, 0).CellType = TextCellType164
        Me.sprFile_Sheet1.Cells.Get(156, 0).CellType = TextCellType165
        Me.sprFile_Sheet1.Cells.Get(157, 0).CellType = TextCellType166
        Me.sprFile_Sheet1.Cells.Get(158, 0).CellType = TextCellType167
        Me.sprFile_Sheet1.Cells.Get(159, 0).CellType = TextCellType168
        Me.sprFile_Sheet1.Cells.Get(160, 0).CellType = TextCellType169
        Me.sprFile_Sheet1.Cells.Get(161, 0).CellType = TextCellType170
        Me.sprFile_Sheet1.Cells.Get(162, 0).CellType = TextCellType171
        Me.sprFile_Sheet1.Cells.Get(163, 0).CellType = TextCellType172
        Me.sprFile_Sheet1.Cells.Get(164, 0).CellType = TextCellType173
        Me.sprFile_Sheet1.Cells.Get(165, 0).CellType = TextCellType174
        Me.sprFile_Sheet1.Cells.Get(166, 0).CellType = TextCellType175
        Me.sprFile_Sheet1.Cells.Get(167, 0).CellType = TextCellType176
        Me.sprFile_Sheet1.Cells.Get(168, 0).CellType = TextCellType177
        Me.sprFile_Sheet1.Cells.Get(169, 0).CellType = TextCellType178
        Me.sprFile_Sheet1.Cells.Get(170, 0).CellType = TextCellType179
        Me.sprFile_Sheet1.Cells.Get(171, 0).CellType = TextCellType180
        Me.sprFile_Sheet1.Cells.Get(172, 0).CellType = TextCellType181
        Me.sprFile_Sheet1.Cells.Get(173, 0).CellType = TextCellType182
        Me.sprFile_Sheet1.Cells.Get(174, 0).CellType = TextCellType183
        Me.sprFile_Sheet1.Cells.Get(175, 0).CellType = TextCellType184
        Me.sprFile_Sheet1.Cells.Get(176, 0).CellType = TextCellType185
        Me.sprFile_Sheet1.Cells.Get(177, 0).CellType = TextCellType186
        Me.sprFile_Sheet1.Cells.Get(178, 0).CellType = TextCellType187
        Me.sprFile_Sheet1.Cells.Get(179, 0).CellType = TextCellType188
        Me.sprFile_Sheet1.Cells.Get(180, 0).CellType = TextCellType189
        Me.sprFile_Sheet1.Cells.Get(181, 0).CellType = TextCellType190
        Me.sprFile_Sheet1.Cells.Get(182, 0).CellType = TextCellType191
        Me.sprFile_Sheet1.Cells.Get(183, 0).CellType = TextCellType192
        Me.sprFile_Sheet1.Cells.Get(184, 0).CellType = TextCellType193
        Me.sprFile_Sheet1.Cells.Get(185, 0).CellType = TextCellType194
        Me.sprFile_Sheet1.Cells.Get(186, 0).CellType = TextCellType195
        Me.sprFile_Sheet1.Cells.Get(187, 0).CellType = TextCellType196
        Me.sprFile_Sheet1.Cells.Get(188, 0).CellType = TextCellType197
        Me.sprFile_Sheet1.Cells.Get(189, 0).CellType = TextCellType198
        Me.sprFile_Sheet1.Cells.Get(190, 0).CellType = TextCellType199
        Me.sprFile_Sheet1.Cells.Get(191, 0).CellType = TextCellType200
        Me.sprFile_Sheet1.Cells.Get(192, 0).CellType = TextCellType201
        Me.sprFile_Sheet1.Cells.Get(193, 0).CellType = TextCellType202
        Me.sprFile_Sheet1.Cells.Get(194, 0).CellType = TextCellType203
        Me.sprFile_Sheet1.Cells.Get(195, 0).CellType = TextCellType204
        Me.sprFile_Sheet1.Cells.Get(196, 0).CellType = TextCellType205
        Me.sprFile_Sheet1.Cells.Get(197, 0).CellType = TextCellType206
        Me.sprFile_Sheet1.Cells.Get(198, 0).CellType = TextCellType207
        Me.sprFile_Sheet1.Cells.Get(199, 0).CellType = TextCellType208
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
