Namespace Impozycjoner
Partial Class Znaczniki_UCHIDA
    Inherits DevComponents.DotNetBar.Office2007Form

    Friend WithEvents TitleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents Panel_LP As System.Windows.Forms.Panel
    Friend WithEvents DescriptionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents NameLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents StatusLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents TypeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ColorLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents MainLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SizeLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents FirstLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SuperTooltip1 As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents SB_RysujElement As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents WidthLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents OffsetLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents ScaleLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HorizontalSwitchOne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents HorizontalSwitchTwo As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ContentLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents FooterLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents VerticalSwitchOne As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VerticalSwitchTwo As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents VerticalSwitch As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents ButtonLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents ActionLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OptionsLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents PinCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents LockCheckBox As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents SummaryLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents HeaderLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DetailLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents tlp_DefinicjaElementu As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents CaptionLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HeadingLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents SB_ElementNr2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents PrimaryGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents SecondaryGroup As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents RootLayout As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents SB_Wycentrowany As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents Panel_S As System.Windows.Forms.Panel
    Friend WithEvents NoteLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents HintLabel As DevComponents.DotNetBar.LabelX
    Friend WithEvents DetailsLabel As DevComponents.DotNetBar.LabelX
End Class
End Namespace
