Namespace My.Resources

    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute()> _
    Public Class Znaczniki_Wycinka

        Private Shared resourceMan As Global.System.Resources.ResourceManager

        Private Shared resourceCulture As Global.System.Globalization.CultureInfo

        Friend Sub New()
        End Sub

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Impozycjoner.Znaczniki_Wycinka", GetType(Znaczniki_Wycinka).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Shared Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property btn_Anuluj_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Anuluj.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property btn_Anuluj_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Anuluj.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property btn_Anuluj_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Anuluj.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property btn_Anuluj_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_Anuluj.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btn_Anuluj_Text() As String
            Get
                Return ResourceManager.GetString("btn_Anuluj.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property btn_KolorZnacznikaWycinki_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_KolorZnacznikaWycinki.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property btn_KolorZnacznikaWycinki_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_KolorZnacznikaWycinki.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property btn_KolorZnacznikaWycinki_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_KolorZnacznikaWycinki.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property btn_KolorZnacznikaWycinki_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_KolorZnacznikaWycinki.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btn_KolorZnacznikaWycinki_Text() As String
            Get
                Return ResourceManager.GetString("btn_KolorZnacznikaWycinki.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property btn_OK_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_OK.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property btn_OK_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_OK.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property btn_OK_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_OK.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property btn_OK_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("btn_OK.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btn_OK_Text() As String
            Get
                Return ResourceManager.GetString("btn_OK.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property btn_ZapiszDomyslne_Text() As String
            Get
                Return ResourceManager.GetString("btn_ZapiszDomyslne.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property gp1_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("gp1.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property gp1_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("gp1.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property gp1_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("gp1.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property gp1_Padding() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("gp1.Padding", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property gp1_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("gp1.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property gp1_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("gp1.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property gp1_Text() As String
            Get
                Return ResourceManager.GetString("gp1.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property gp3_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("gp3.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property gp3_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("gp3.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property gp3_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("gp3.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property gp3_Padding() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("gp3.Padding", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property gp3_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("gp3.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property gp3_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("gp3.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property gp3_Text() As String
            Get
                Return ResourceManager.GetString("gp3.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Boolean.
        '''</summary>
        Public Shared ReadOnly Property L2_AutoSize() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("L2.AutoSize", resourceCulture)
                Return CType(obj, Boolean)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property L2_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("L2.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property L2_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("L2.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property L2_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("L2.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property L2_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("L2.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property L2_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("L2.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property L2_Text() As String
            Get
                Return ResourceManager.GetString("L2.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Boolean.
        '''</summary>
        Public Shared ReadOnly Property L3_AutoSize() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("L3.AutoSize", resourceCulture)
                Return CType(obj, Boolean)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property L3_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("L3.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property L3_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("L3.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property L3_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("L3.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property L3_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("L3.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property L3_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("L3.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property L3_Text() As String
            Get
                Return ResourceManager.GetString("L3.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Boolean.
        '''</summary>
        Public Shared ReadOnly Property L4_AutoSize() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("L4.AutoSize", resourceCulture)
                Return CType(obj, Boolean)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property L4_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("L4.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property L4_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("L4.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property L4_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("L4.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property L4_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("L4.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property L4_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("L4.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property L4_Text() As String
            Get
                Return ResourceManager.GetString("L4.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Boolean.
        '''</summary>
        Public Shared ReadOnly Property L5_AutoSize() As Boolean
            Get
                Dim obj As Object = ResourceManager.GetObject("L5.AutoSize", resourceCulture)
                Return CType(obj, Boolean)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property L5_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("L5.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property L5_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("L5.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property L5_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("L5.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property L5_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("L5.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property L5_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("L5.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property L5_Text() As String
            Get
                Return ResourceManager.GetString("L5.Text", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property NUD_WycinkaPionowa_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("NUD_WycinkaPionowa.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property NUD_WycinkaPionowa_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("NUD_WycinkaPionowa.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property NUD_WycinkaPionowa_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("NUD_WycinkaPionowa.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property NUD_WycinkaPionowa_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("NUD_WycinkaPionowa.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.HorizontalAlignment.
        '''</summary>
        Public Shared ReadOnly Property NUD_WycinkaPionowa_TextAlign() As System.Windows.Forms.HorizontalAlignment
            Get
                Dim obj As Object = ResourceManager.GetObject("NUD_WycinkaPionowa.TextAlign", resourceCulture)
                Return CType(obj, System.Windows.Forms.HorizontalAlignment)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaPozioma_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaPozioma.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaPozioma_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaPozioma.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaPozioma_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaPozioma.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaPozioma_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaPozioma.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.HorizontalAlignment.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaPozioma_TextAlign() As System.Windows.Forms.HorizontalAlignment
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaPozioma.TextAlign", resourceCulture)
                Return CType(obj, System.Windows.Forms.HorizontalAlignment)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiDlugosc_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiDlugosc.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiDlugosc_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiDlugosc.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiDlugosc_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiDlugosc.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.HorizontalAlignment.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiDlugosc_TextAlign() As System.Windows.Forms.HorizontalAlignment
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiDlugosc.TextAlign", resourceCulture)
                Return CType(obj, System.Windows.Forms.HorizontalAlignment)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiGrubosc_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiGrubosc.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiGrubosc_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiGrubosc.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiGrubosc_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiGrubosc.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiGrubosc_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiGrubosc.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.HorizontalAlignment.
        '''</summary>
        Public Shared ReadOnly Property nud_WycinkaZnacznikiGrubosc_TextAlign() As System.Windows.Forms.HorizontalAlignment
            Get
                Dim obj As Object = ResourceManager.GetObject("nud_WycinkaZnacznikiGrubosc.TextAlign", resourceCulture)
                Return CType(obj, System.Windows.Forms.HorizontalAlignment)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_DodajPasekKalibracyjny.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_DodajPasekKalibracyjny.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_DodajPasekKalibracyjny.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_OffText() As String
            Get
                Return ResourceManager.GetString("sb_DodajPasekKalibracyjny.OffText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_OnText() As String
            Get
                Return ResourceManager.GetString("sb_DodajPasekKalibracyjny.OnText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_DodajPasekKalibracyjny.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property sb_DodajPasekKalibracyjny_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_DodajPasekKalibracyjny.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_WYCINKA.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_WYCINKA.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_Margin() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_WYCINKA.Margin", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_OffText() As String
            Get
                Return ResourceManager.GetString("sb_WYCINKA.OffText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_OnText() As String
            Get
                Return ResourceManager.GetString("sb_WYCINKA.OnText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_WYCINKA.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property sb_WYCINKA_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_WYCINKA.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPionowej.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPionowej.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPionowej.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_OffText() As String
            Get
                Return ResourceManager.GetString("sb_ZaznaczSrodekWycinkiPionowej.OffText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_OnText() As String
            Get
                Return ResourceManager.GetString("sb_ZaznaczSrodekWycinkiPionowej.OnText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPionowej.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPionowej_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPionowej.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPoziomej.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPoziomej.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPoziomej.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_Margin() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPoziomej.Margin", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_OffText() As String
            Get
                Return ResourceManager.GetString("sb_ZaznaczSrodekWycinkiPoziomej.OffText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_OnText() As String
            Get
                Return ResourceManager.GetString("sb_ZaznaczSrodekWycinkiPoziomej.OnText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPoziomej.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property sb_ZaznaczSrodekWycinkiPoziomej_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZaznaczSrodekWycinkiPoziomej.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZnacznikPoleZadruku.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Font.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_Font() As System.Drawing.Font
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZnacznikPoleZadruku.Font", resourceCulture)
                Return CType(obj, System.Drawing.Font)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZnacznikPoleZadruku.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_OffText() As String
            Get
                Return ResourceManager.GetString("sb_ZnacznikPoleZadruku.OffText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized string.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_OnText() As String
            Get
                Return ResourceManager.GetString("sb_ZnacznikPoleZadruku.OnText", resourceCulture)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZnacznikPoleZadruku.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property sb_ZnacznikPoleZadruku_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("sb_ZnacznikPoleZadruku.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp1_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp1_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp1_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp1_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp1_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp1_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp1_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp1.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp10_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp10_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp10_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp10_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property tlp10_Margin() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.Margin", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp10_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp10_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp10_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp10.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp2_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp2_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp2_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp2_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp2_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp2_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp2_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp2.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp3_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp3_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp3_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp3_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp3_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp3_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp3_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp3.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp4_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp4_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp4_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp4_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property tlp4_Margin() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.Margin", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp4_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp4_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp4_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp4.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp7_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp7_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp7_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp7_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp7_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp7_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp7_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp7.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp8_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp8_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp8_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp8_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property tlp8_Margin() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.Margin", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp8_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp8_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp8_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp8.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp9_ColumnCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.ColumnCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.DockStyle.
        '''</summary>
        Public Shared ReadOnly Property tlp9_Dock() As System.Windows.Forms.DockStyle
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.Dock", resourceCulture)
                Return CType(obj, System.Windows.Forms.DockStyle)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.TableLayoutSettings.
        '''</summary>
        Public Shared ReadOnly Property tlp9_LayoutSettings() As System.Windows.Forms.TableLayoutSettings
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.LayoutSettings", resourceCulture)
                Return CType(obj, System.Windows.Forms.TableLayoutSettings)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Point.
        '''</summary>
        Public Shared ReadOnly Property tlp9_Location() As System.Drawing.Point
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.Location", resourceCulture)
                Return CType(obj, System.Drawing.Point)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Windows.Forms.Padding.
        '''</summary>
        Public Shared ReadOnly Property tlp9_Margin() As System.Windows.Forms.Padding
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.Margin", resourceCulture)
                Return CType(obj, System.Windows.Forms.Padding)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp9_RowCount() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.RowCount", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Size.
        '''</summary>
        Public Shared ReadOnly Property tlp9_Size() As System.Drawing.Size
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.Size", resourceCulture)
                Return CType(obj, System.Drawing.Size)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Int32.
        '''</summary>
        Public Shared ReadOnly Property tlp9_TabIndex() As Integer
            Get
                Dim obj As Object = ResourceManager.GetObject("tlp9.TabIndex", resourceCulture)
                Return CType(obj, Integer)
            End Get
        End Property
    End Class
End Namespace
