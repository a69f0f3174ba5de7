Namespace Impozycjoner
Partial Class Form_Opcje
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DGWX_RozmiaryPapierow As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents Nazwa As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Szerokosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Wysokosc As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Offsetowy As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Cyfrowy As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ButtonX_PrzywrocPapiery As DevComponents.DotNetBar.ButtonX
    Friend WithEvents DGWX_RozmiaryPlyt As DevComponents.DotNetBar.Controls.DataGridViewX
    Friend WithEvents KeywordsLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Keywords As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TopicLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Temat As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents AuthorLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Autor As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TitleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TextBoxX_Tytul As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ZC_Parametry As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents Button_KolorZnacznikaCiecia As DevComponents.DotNetBar.ButtonX
    Friend WithEvents PaperSizeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DiscSizeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents LabelX20 As DevComponents.DotNetBar.LabelX
    Friend WithEvents GP_RoznicaRozmiarow As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SizeDifferenceLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel2 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents DiscLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTabControl1 As DevComponents.DotNetBar.TabControl
    Friend WithEvents TabControlPanel1 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem1 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel4 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem4 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel3 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem3 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel2 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem2 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel6 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem6 As DevComponents.DotNetBar.TabItem
    Friend WithEvents TabControlPanel5 As DevComponents.DotNetBar.TabControlPanel
    Friend WithEvents TabItem5 As DevComponents.DotNetBar.TabItem
    Friend WithEvents OverrideLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_Nadpisuj As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents SaveSettingsLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ZapisujUstawienia As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PhraseLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_fraza As DevComponents.DotNetBar.Controls.SwitchButton
End Class
End Namespace
