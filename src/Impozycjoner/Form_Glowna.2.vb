' Declares, in this part of the Office2007RibbonForm partial class, the DotNetBar item and control
' references that the form keeps as Friend WithEvents fields; it holds no logic, shares no other
' state and needs no call order.
Imports Impozycjoner.ClassDatabase

Imports System.Data.SqlClient

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.SuperGrid
Imports DevComponents.Editors.DateTimeAdv

Imports System.Drawing.Printing

Imports System.Security.Cryptography
Imports System.Management


Imports Impozycjoner.ModulePubliczny

Namespace Impozycjoner
Partial Public Class Form_Glowna
    Inherits DevComponents.DotNetBar.Office2007RibbonForm


#Region "Deklaracja ikontrolek componnents"

    ''' <summary>
    ''' WithEvents lets any method of this class with a Handles clause on this field receive its
    ''' events, and assigning a new object to the field moves those handlers to it.
    ''' </summary>
    Friend WithEvents WyrównajObszarBrutto As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' Friend access lets other code in the same assembly reach these items directly, not only
    ''' through the form's own members.
    ''' </summary>
    Friend WithEvents Centralnie_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LewegoGórnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LewegoDolnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PrawegoGórnego_Item As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents PrawegoDolnego_Item As DevComponents.DotNetBar.ButtonItem

    Friend WithEvents Item_ObliczIloscUzytkow As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImpozycjaCzastkowa0 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImpozycjaCzastkowa1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ImpozycjaCzastkowa2 As DevComponents.DotNetBar.ButtonItem

    ''' <summary>
    ''' An ItemContainer lays out the DotNetBar items placed inside it.
    ''' </summary>
    Friend WithEvents ItemContainer38 As DevComponents.DotNetBar.ItemContainer

    ''' <summary>
    ''' ButtonX is a standalone control, whereas the ButtonItem fields exist only inside a bar or
    ''' container.
    ''' </summary>
    Friend WithEvents ButtonX_RodzajOprawy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents LabelItem17 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem_KlejonaAOA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_ZeszytowaAWA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_SzytoKlejona As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents LabelItem20 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents LabelItem18 As DevComponents.DotNetBar.LabelItem
    Friend WithEvents ButtonItem_KlejonaANA As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents ButtonItem_StronyPowielone As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' A ControlContainerItem hosts an ordinary Windows Forms control inside a DotNetBar item
    ''' strip.
    ''' </summary>
    Friend WithEvents ControlContainerItem29 As DevComponents.DotNetBar.ControlContainerItem


    ''' <summary>
    ''' Each field stays Nothing until assigned, so no Handles-bound handler fires before then.
    ''' </summary>
    Friend WithEvents AWS1 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS2 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS3 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS4 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS5 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS6 As DevComponents.DotNetBar.ButtonItem
    Friend WithEvents AWS7 As DevComponents.DotNetBar.ButtonItem
#End Region

End Class


End Namespace
