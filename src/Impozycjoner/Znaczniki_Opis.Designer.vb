Namespace Impozycjoner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Znaczniki_Opis
    Inherits DevComponents.DotNetBar.Office2007Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btn_ZapiszDomyslne = New DevComponents.DotNetBar.ButtonItem()
        Me.sb_OPIS = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.gp1 = New DevComponents.DotNetBar.Controls.GroupPanel()
        Me.sb_K1 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K2 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K3 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K4 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K5 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K6 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K7 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_K8 = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.K1_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K2_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K3_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K4_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K5_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K6_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K7_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.K8_text = New DevComponents.DotNetBar.Controls.TextBoxX()
        Me.btn_KolorK1 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK2 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK3 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK4 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK5 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK6 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK7 = New DevComponents.DotNetBar.ButtonX()
        Me.btn_KolorK8 = New DevComponents.DotNetBar.ButtonX()
        Me.sb_OpisNaGorze = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.sb_OpisPlik = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_KolorPlik = New DevComponents.DotNetBar.ButtonX()
        Me.sb_OpisP_ArkuszStrona = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_KolorArkuszStrona = New DevComponents.DotNetBar.ButtonX()
        Me.sb_OpisDod = New DevComponents.DotNetBar.Controls.SwitchButton()
        Me.btn_KolorDod = New DevComponents.DotNetBar.ButtonX()
        Me.pnl_Rozmiar = New System.Windows.Forms.Panel()
        Me.RB_5pt = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_7pt = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_10pt = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_12pt = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_14pt = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.pnl_Czcionka = New System.Windows.Forms.Panel()
        Me.RB_Arial = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.RB_Courier = New DevComponents.DotNetBar.Controls.CheckBoxX()
        Me.btn_OK = New DevComponents.DotNetBar.ButtonX()
        Me.btn_Anuluj = New DevComponents.DotNetBar.ButtonX()
        Me.gp1.SuspendLayout()
        Me.pnl_Rozmiar.SuspendLayout()
        Me.pnl_Czcionka.SuspendLayout()
        Me.SuspendLayout()
        Me.sb_OPIS.Location = New System.Drawing.Point(8, 8)
        Me.sb_OPIS.Name = "sb_OPIS"
        Me.sb_OPIS.Size = New System.Drawing.Size(200, 22)
        Me.sb_OPIS.OffText = "sb_OPIS"
        Me.sb_OPIS.OnText = "sb_OPIS"
        Me.gp1.Location = New System.Drawing.Point(216, 8)
        Me.gp1.Name = "gp1"
        Me.gp1.Size = New System.Drawing.Size(440, 546)
        Me.gp1.Controls.Add(Me.sb_K1)
        Me.sb_K1.Location = New System.Drawing.Point(8, 28)
        Me.sb_K1.Name = "sb_K1"
        Me.sb_K1.Size = New System.Drawing.Size(200, 22)
        Me.sb_K1.OffText = "sb_K1"
        Me.sb_K1.OnText = "sb_K1"
        Me.gp1.Controls.Add(Me.sb_K2)
        Me.sb_K2.Location = New System.Drawing.Point(8, 54)
        Me.sb_K2.Name = "sb_K2"
        Me.sb_K2.Size = New System.Drawing.Size(200, 22)
        Me.sb_K2.OffText = "sb_K2"
        Me.sb_K2.OnText = "sb_K2"
        Me.gp1.Controls.Add(Me.sb_K3)
        Me.sb_K3.Location = New System.Drawing.Point(8, 80)
        Me.sb_K3.Name = "sb_K3"
        Me.sb_K3.Size = New System.Drawing.Size(200, 22)
        Me.sb_K3.OffText = "sb_K3"
        Me.sb_K3.OnText = "sb_K3"
        Me.gp1.Controls.Add(Me.sb_K4)
        Me.sb_K4.Location = New System.Drawing.Point(8, 106)
        Me.sb_K4.Name = "sb_K4"
        Me.sb_K4.Size = New System.Drawing.Size(200, 22)
        Me.sb_K4.OffText = "sb_K4"
        Me.sb_K4.OnText = "sb_K4"
        Me.gp1.Controls.Add(Me.sb_K5)
        Me.sb_K5.Location = New System.Drawing.Point(8, 132)
        Me.sb_K5.Name = "sb_K5"
        Me.sb_K5.Size = New System.Drawing.Size(200, 22)
        Me.sb_K5.OffText = "sb_K5"
        Me.sb_K5.OnText = "sb_K5"
        Me.gp1.Controls.Add(Me.sb_K6)
        Me.sb_K6.Location = New System.Drawing.Point(8, 158)
        Me.sb_K6.Name = "sb_K6"
        Me.sb_K6.Size = New System.Drawing.Size(200, 22)
        Me.sb_K6.OffText = "sb_K6"
        Me.sb_K6.OnText = "sb_K6"
        Me.gp1.Controls.Add(Me.sb_K7)
        Me.sb_K7.Location = New System.Drawing.Point(8, 184)
        Me.sb_K7.Name = "sb_K7"
        Me.sb_K7.Size = New System.Drawing.Size(200, 22)
        Me.sb_K7.OffText = "sb_K7"
        Me.sb_K7.OnText = "sb_K7"
        Me.gp1.Controls.Add(Me.sb_K8)
        Me.sb_K8.Location = New System.Drawing.Point(8, 210)
        Me.sb_K8.Name = "sb_K8"
        Me.sb_K8.Size = New System.Drawing.Size(200, 22)
        Me.sb_K8.OffText = "sb_K8"
        Me.sb_K8.OnText = "sb_K8"
        Me.gp1.Controls.Add(Me.K1_text)
        Me.K1_text.Location = New System.Drawing.Point(8, 236)
        Me.K1_text.Name = "K1_text"
        Me.K1_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K2_text)
        Me.K2_text.Location = New System.Drawing.Point(8, 260)
        Me.K2_text.Name = "K2_text"
        Me.K2_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K3_text)
        Me.K3_text.Location = New System.Drawing.Point(8, 284)
        Me.K3_text.Name = "K3_text"
        Me.K3_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K4_text)
        Me.K4_text.Location = New System.Drawing.Point(8, 308)
        Me.K4_text.Name = "K4_text"
        Me.K4_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K5_text)
        Me.K5_text.Location = New System.Drawing.Point(8, 332)
        Me.K5_text.Name = "K5_text"
        Me.K5_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K6_text)
        Me.K6_text.Location = New System.Drawing.Point(8, 356)
        Me.K6_text.Name = "K6_text"
        Me.K6_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K7_text)
        Me.K7_text.Location = New System.Drawing.Point(8, 380)
        Me.K7_text.Name = "K7_text"
        Me.K7_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.K8_text)
        Me.K8_text.Location = New System.Drawing.Point(8, 404)
        Me.K8_text.Name = "K8_text"
        Me.K8_text.Size = New System.Drawing.Size(200, 20)
        Me.gp1.Controls.Add(Me.btn_KolorK1)
        Me.btn_KolorK1.Location = New System.Drawing.Point(8, 428)
        Me.btn_KolorK1.Name = "btn_KolorK1"
        Me.btn_KolorK1.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK1.Text = "btn_KolorK1"
        Me.gp1.Controls.Add(Me.btn_KolorK2)
        Me.btn_KolorK2.Location = New System.Drawing.Point(8, 456)
        Me.btn_KolorK2.Name = "btn_KolorK2"
        Me.btn_KolorK2.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK2.Text = "btn_KolorK2"
        Me.gp1.Controls.Add(Me.btn_KolorK3)
        Me.btn_KolorK3.Location = New System.Drawing.Point(8, 484)
        Me.btn_KolorK3.Name = "btn_KolorK3"
        Me.btn_KolorK3.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK3.Text = "btn_KolorK3"
        Me.gp1.Controls.Add(Me.btn_KolorK4)
        Me.btn_KolorK4.Location = New System.Drawing.Point(8, 512)
        Me.btn_KolorK4.Name = "btn_KolorK4"
        Me.btn_KolorK4.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK4.Text = "btn_KolorK4"
        Me.gp1.Controls.Add(Me.btn_KolorK5)
        Me.btn_KolorK5.Location = New System.Drawing.Point(216, 28)
        Me.btn_KolorK5.Name = "btn_KolorK5"
        Me.btn_KolorK5.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK5.Text = "btn_KolorK5"
        Me.gp1.Controls.Add(Me.btn_KolorK6)
        Me.btn_KolorK6.Location = New System.Drawing.Point(216, 56)
        Me.btn_KolorK6.Name = "btn_KolorK6"
        Me.btn_KolorK6.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK6.Text = "btn_KolorK6"
        Me.gp1.Controls.Add(Me.btn_KolorK7)
        Me.btn_KolorK7.Location = New System.Drawing.Point(216, 84)
        Me.btn_KolorK7.Name = "btn_KolorK7"
        Me.btn_KolorK7.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK7.Text = "btn_KolorK7"
        Me.gp1.Controls.Add(Me.btn_KolorK8)
        Me.btn_KolorK8.Location = New System.Drawing.Point(216, 112)
        Me.btn_KolorK8.Name = "btn_KolorK8"
        Me.btn_KolorK8.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorK8.Text = "btn_KolorK8"
        Me.gp1.Controls.Add(Me.sb_OpisNaGorze)
        Me.sb_OpisNaGorze.Location = New System.Drawing.Point(216, 140)
        Me.sb_OpisNaGorze.Name = "sb_OpisNaGorze"
        Me.sb_OpisNaGorze.Size = New System.Drawing.Size(200, 22)
        Me.sb_OpisNaGorze.OffText = "sb_OpisNaGorze"
        Me.sb_OpisNaGorze.OnText = "sb_OpisNaGorze"
        Me.gp1.Controls.Add(Me.sb_OpisPlik)
        Me.sb_OpisPlik.Location = New System.Drawing.Point(216, 166)
        Me.sb_OpisPlik.Name = "sb_OpisPlik"
        Me.sb_OpisPlik.Size = New System.Drawing.Size(200, 22)
        Me.sb_OpisPlik.OffText = "sb_OpisPlik"
        Me.sb_OpisPlik.OnText = "sb_OpisPlik"
        Me.gp1.Controls.Add(Me.btn_KolorPlik)
        Me.btn_KolorPlik.Location = New System.Drawing.Point(216, 192)
        Me.btn_KolorPlik.Name = "btn_KolorPlik"
        Me.btn_KolorPlik.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorPlik.Text = "btn_KolorPlik"
        Me.gp1.Controls.Add(Me.sb_OpisP_ArkuszStrona)
        Me.sb_OpisP_ArkuszStrona.Location = New System.Drawing.Point(216, 220)
        Me.sb_OpisP_ArkuszStrona.Name = "sb_OpisP_ArkuszStrona"
        Me.sb_OpisP_ArkuszStrona.Size = New System.Drawing.Size(200, 22)
        Me.sb_OpisP_ArkuszStrona.OffText = "sb_OpisP_ArkuszStrona"
        Me.sb_OpisP_ArkuszStrona.OnText = "sb_OpisP_ArkuszStrona"
        Me.gp1.Controls.Add(Me.btn_KolorArkuszStrona)
        Me.btn_KolorArkuszStrona.Location = New System.Drawing.Point(216, 246)
        Me.btn_KolorArkuszStrona.Name = "btn_KolorArkuszStrona"
        Me.btn_KolorArkuszStrona.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorArkuszStrona.Text = "btn_KolorArkuszStrona"
        Me.gp1.Controls.Add(Me.sb_OpisDod)
        Me.sb_OpisDod.Location = New System.Drawing.Point(216, 274)
        Me.sb_OpisDod.Name = "sb_OpisDod"
        Me.sb_OpisDod.Size = New System.Drawing.Size(200, 22)
        Me.sb_OpisDod.OffText = "sb_OpisDod"
        Me.sb_OpisDod.OnText = "sb_OpisDod"
        Me.gp1.Controls.Add(Me.btn_KolorDod)
        Me.btn_KolorDod.Location = New System.Drawing.Point(216, 300)
        Me.btn_KolorDod.Name = "btn_KolorDod"
        Me.btn_KolorDod.Size = New System.Drawing.Size(200, 24)
        Me.btn_KolorDod.Text = "btn_KolorDod"
        Me.gp1.Controls.Add(Me.pnl_Rozmiar)
        Me.pnl_Rozmiar.Location = New System.Drawing.Point(216, 328)
        Me.pnl_Rozmiar.Name = "pnl_Rozmiar"
        Me.pnl_Rozmiar.Size = New System.Drawing.Size(216, 142)
        Me.pnl_Rozmiar.Controls.Add(Me.RB_5pt)
        Me.RB_5pt.Location = New System.Drawing.Point(8, 8)
        Me.RB_5pt.Name = "RB_5pt"
        Me.RB_5pt.Size = New System.Drawing.Size(200, 22)
        Me.RB_5pt.Text = "RB_5pt"
        Me.RB_5pt.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.pnl_Rozmiar.Controls.Add(Me.RB_7pt)
        Me.RB_7pt.Location = New System.Drawing.Point(8, 34)
        Me.RB_7pt.Name = "RB_7pt"
        Me.RB_7pt.Size = New System.Drawing.Size(200, 22)
        Me.RB_7pt.Text = "RB_7pt"
        Me.RB_7pt.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.pnl_Rozmiar.Controls.Add(Me.RB_10pt)
        Me.RB_10pt.Location = New System.Drawing.Point(8, 60)
        Me.RB_10pt.Name = "RB_10pt"
        Me.RB_10pt.Size = New System.Drawing.Size(200, 22)
        Me.RB_10pt.Text = "RB_10pt"
        Me.RB_10pt.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.pnl_Rozmiar.Controls.Add(Me.RB_12pt)
        Me.RB_12pt.Location = New System.Drawing.Point(8, 86)
        Me.RB_12pt.Name = "RB_12pt"
        Me.RB_12pt.Size = New System.Drawing.Size(200, 22)
        Me.RB_12pt.Text = "RB_12pt"
        Me.RB_12pt.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.pnl_Rozmiar.Controls.Add(Me.RB_14pt)
        Me.RB_14pt.Location = New System.Drawing.Point(8, 112)
        Me.RB_14pt.Name = "RB_14pt"
        Me.RB_14pt.Size = New System.Drawing.Size(200, 22)
        Me.RB_14pt.Text = "RB_14pt"
        Me.RB_14pt.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.gp1.Controls.Add(Me.pnl_Czcionka)
        Me.pnl_Czcionka.Location = New System.Drawing.Point(216, 474)
        Me.pnl_Czcionka.Name = "pnl_Czcionka"
        Me.pnl_Czcionka.Size = New System.Drawing.Size(216, 64)
        Me.pnl_Czcionka.Controls.Add(Me.RB_Arial)
        Me.RB_Arial.Location = New System.Drawing.Point(8, 8)
        Me.RB_Arial.Name = "RB_Arial"
        Me.RB_Arial.Size = New System.Drawing.Size(200, 22)
        Me.RB_Arial.Text = "RB_Arial"
        Me.RB_Arial.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.pnl_Czcionka.Controls.Add(Me.RB_Courier)
        Me.RB_Courier.Location = New System.Drawing.Point(8, 34)
        Me.RB_Courier.Name = "RB_Courier"
        Me.RB_Courier.Size = New System.Drawing.Size(200, 22)
        Me.RB_Courier.Text = "RB_Courier"
        Me.RB_Courier.CheckBoxStyle = DevComponents.DotNetBar.eCheckBoxStyle.RadioButton
        Me.btn_OK.Location = New System.Drawing.Point(664, 8)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(200, 24)
        Me.btn_OK.Text = "btn_OK"
        Me.btn_OK.SubItems.AddRange(New DevComponents.DotNetBar.BaseItem() {Me.btn_ZapiszDomyslne})
        Me.btn_Anuluj.Location = New System.Drawing.Point(664, 36)
        Me.btn_Anuluj.Name = "btn_Anuluj"
        Me.btn_Anuluj.Size = New System.Drawing.Size(200, 24)
        Me.btn_Anuluj.Text = "btn_Anuluj"
        Me.btn_Anuluj.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_ZapiszDomyslne.Name = "btn_ZapiszDomyslne"
        Me.btn_ZapiszDomyslne.Text = "btn_ZapiszDomyslne"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.CancelButton = Me.btn_Anuluj
        Me.ClientSize = New System.Drawing.Size(872, 562)
        Me.Controls.Add(Me.sb_OPIS)
        Me.Controls.Add(Me.gp1)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_Anuluj)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Znaczniki_Opis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Znaczniki_Opis"
        Me.gp1.ResumeLayout(False)
        Me.pnl_Rozmiar.ResumeLayout(False)
        Me.pnl_Czcionka.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ZapiszDomyslne As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents sb_OPIS As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents gp1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents sb_K1 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K2 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K3 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K4 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K5 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K6 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K7 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_K8 As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents K1_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K2_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K3_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K4_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K5_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K6_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K7_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents K8_text As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents btn_KolorK1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK2 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK3 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK4 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK5 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK6 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK7 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_KolorK8 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_OpisNaGorze As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents sb_OpisPlik As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_KolorPlik As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_OpisP_ArkuszStrona As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_KolorArkuszStrona As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sb_OpisDod As DevComponents.DotNetBar.Controls.SwitchButton
    Friend WithEvents btn_KolorDod As DevComponents.DotNetBar.ButtonX
    Friend WithEvents pnl_Rozmiar As System.Windows.Forms.Panel
    Friend WithEvents RB_5pt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_7pt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_10pt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_12pt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_14pt As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents pnl_Czcionka As System.Windows.Forms.Panel
    Friend WithEvents RB_Arial As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents RB_Courier As DevComponents.DotNetBar.Controls.CheckBoxX
    Friend WithEvents btn_OK As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btn_Anuluj As DevComponents.DotNetBar.ButtonX
End Class
End Namespace
