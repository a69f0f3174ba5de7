' Shown as a startup check and a licence notice, this form first makes sure a per-user local
' application data folder exists and keeps one file in step between it and the program's startup
' folder. If that file has to be restored into the startup folder, the form hides itself, closes
' the splash screen and asks the application to restart. On Load it picks its caption, body,
' button and link texts from the string table using three inputs: whether the program runs as an
' activated deployment, the language setting, and the licence type held by Form_Glowna. Button1
' ends the application, and Button2 opens both folders in the shell.
Imports Impozycjoner

Namespace Impozycjoner
Partial Public Class MyMessageBox
    Implements MessageBoxInterface

    ''' <summary>
    ''' Set to True only on the two constructor paths that copy the file back into the startup
    ''' folder and request a restart, so a caller can tell the form is not meant to be used.
    ''' </summary>
    Public kopiowanie As Boolean = False
    ''' <summary>
    ''' Holds whether Shift is down: KeyDown sets it, KeyUp clears it, and nothing else in this
    ''' class changes it.
    ''' </summary>
    Public Shift_on_opcje As Boolean

    Public Sub New()
        ' Button2_Click builds this same folder path, so the two expressions must stay identical.
        Dim path_apdata As String = System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), Resources2.StringTable.LookupText(88480))
        ' The subfolders are only created when the main folder itself is missing; an existing
        ' folder with a deleted subfolder is left as it is.
        If Not (System.IO.Directory.Exists(path_apdata)) Then
            System.IO.Directory.CreateDirectory(path_apdata)
            ' The subfolder names are joined with + instead of Path.Combine, so any separator has
            ' to come from the looked-up text itself.
            If Not (System.IO.Directory.Exists(path_apdata + Resources2.StringTable.LookupText(88512))) Then
                System.IO.Directory.CreateDirectory(path_apdata + Resources2.StringTable.LookupText(88512))
            End If
            If Not (System.IO.Directory.Exists(path_apdata + Resources2.StringTable.LookupText(88526))) Then
                System.IO.Directory.CreateDirectory(path_apdata + Resources2.StringTable.LookupText(88526))
            End If
            If Not (System.IO.Directory.Exists(path_apdata + Resources2.StringTable.LookupText(88548))) Then
                System.IO.Directory.CreateDirectory(path_apdata + Resources2.StringTable.LookupText(88548))
            End If
            If Not (System.IO.Directory.Exists(path_apdata + Resources2.StringTable.LookupText(88560))) Then
                System.IO.Directory.CreateDirectory(path_apdata + Resources2.StringTable.LookupText(88560))
            End If
        End If



        ' path1 and path2 name the same file in the startup folder and in the app-data folder; the
        ' next three blocks decide which copy feeds the other.
        Dim path1 As String = System.IO.Path.Combine(Windows.Forms.Application.StartupPath, Resources2.StringTable.LookupText(88584))
        Dim path2 As String = System.IO.Path.Combine(path_apdata, Resources2.StringTable.LookupText(88584))
        ' File only in the startup folder: it is copied to app data and construction goes on
        ' normally. After this copy both files exist, so the block below is skipped.
        If System.IO.File.Exists(path1) And System.IO.File.Exists(path2) = False Then
            System.IO.File.Copy(path1, path2, True)
        End If

        ' File only in app data, for example when the startup folder lost its copy: it is copied
        ' back, kopiowanie becomes True and a restart is requested.
        If System.IO.File.Exists(path2) AndAlso System.IO.File.Exists(path1) = False Then
            System.IO.File.Copy(path2, path1, True)
            kopiowanie = True
            Me.Visible = False
            SplashScreen1.Close()
            ' None of these calls stops the constructor, so the form is initialized once
            ' and is still returned to the caller.
            Windows.Forms.Application.Restart()
            Windows.Forms.Application.ExitThread()
            Windows.Forms.Application.Exit()
            ' caló aplikacja ma być przerwana
            InitializeComponent()
            Return
        End If

        ' Reached with path2 missing only when neither copy existed, because a startup copy would
        ' have been copied to app data above. path2 is then rebased onto a fixed folder from the
        ' string table.
        If System.IO.File.Exists(path2) = False Then
            path2 = System.IO.Path.Combine(Resources2.StringTable.LookupText(88630), Resources2.StringTable.LookupText(88584))
            If System.IO.File.Exists(path2) AndAlso System.IO.File.Exists(path1) = False Then
                System.IO.File.Copy(path2, path1, True)
                ' path2 was overwritten above, so the app-data target is rebuilt here; the
                ' fallback file is put in both places before the same restart sequence.
                System.IO.File.Copy(path2, System.IO.Path.Combine(path_apdata, Resources2.StringTable.LookupText(88584)), True)
                kopiowanie = True
                Me.Visible = False
                SplashScreen1.Close()
                Windows.Forms.Application.Restart()
                Windows.Forms.Application.ExitThread()
                Windows.Forms.Application.Exit()
                ' caló aplikacja ma być przerwana
                InitializeComponent()
                Return
            End If
        End If
        InitializeComponent()
    End Sub

#Region "MessageBoxInterface Implementation"

    ''' <summary>
    ''' The caption and text are stored nowhere but in the two labels, so Load's text assignments
    ''' overwrite whatever a caller set before the form loads.
    ''' </summary>
    Public Property MessageBoxCaption() As String Implements MessageBoxInterface.MessageBoxCaption
        Get
            Return Me.cationlabel.Text
        End Get
        Set(ByVal value As String)
            Me.cationlabel.Text = value
        End Set
    End Property

    Public Property MessageBoxText() As String Implements MessageBoxInterface.MessageBoxText
        Get
            Return Me.textlabel.Text
        End Get
        Set(ByVal value As String)
            Me.textlabel.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The two gradient colours are kept only as the BackColor of colorpanel1 and colorpanel2.
    ''' </summary>
    Public Property MessageBoxGradientBegin() As Color Implements MessageBoxInterface.MessageBoxGradientBegin
        Get
            Return Me.colorpanel1.BackColor
        End Get
        Set(ByVal value As Color)
            Me.colorpanel1.BackColor = value
        End Set
    End Property

    Public Property MessageBoxGradientEnd() As Color Implements MessageBoxInterface.MessageBoxGradientEnd
        Get
            Return Me.colorpanel2.BackColor
        End Get
        Set(ByVal value As Color)
            Me.colorpanel2.BackColor = value
        End Set
    End Property
#End Region


    ''' <summary>
    ''' Hides the splash screen and the main form, sets Form_Glowna.powodzenie to True, then ends
    ''' this thread's message loop and the application.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        SplashScreen1.Hide()
        Form_Glowna.powodzenie = True

        Form_Glowna.Hide()

        Form_Glowna.powodzenie = True

        Windows.Forms.Application.ExitThread()
        Form_Glowna.powodzenie = True
        Windows.Forms.Application.Exit()

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        ' The link target is a fixed prefix plus the label's own text, so changing LinkLabel1.Text
        ' in Load also changes where the link opens.
        System.Diagnostics.Process.Start(Resources2.StringTable.LookupText(63018) & LinkLabel1.Text)
    End Sub

    Private Sub MyMessageBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.ShiftKey Then
            Shift_on_opcje = True
        End If

    End Sub

    Private Sub MyMessageBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        If e.KeyCode = Keys.ShiftKey Then
            Shift_on_opcje = False
        End If
    End Sub

    ' True when the program was started as an activated (packed) deployment, as Form_Glowna's
    ' Shown handler tests it.
    Private Function Aplikacja_spakowana() As Boolean
        Return Not IsNothing(AppDomain.CurrentDomain.SetupInformation.ActivationArguments)
    End Function

    ''' <summary>
    ''' If no branch below matches, the texts set in the designer stay. The packed and unpacked
    ''' paths use different caption and body texts but share the button and link texts, and only the
    ''' packed path also requires Form_Glowna._languageVersionMismatch.
    ''' </summary>
    Private Sub MyMessageBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SplashScreen1.Hide()

        If Aplikacja_spakowana() = True Then
            If Form_Glowna._languageVersionMismatch = True Then
                If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17644) Then

                    ' InStr with CompareMethod.Text ignores case and returns 0 when the text is
                    ' absent. So the first language gets new texts only when the licence type
                    ' lacks this text, and the second language gets them only when it holds either
                    ' of two texts.
                    If InStr(Form_Glowna._licenseType, Resources2.StringTable.LookupText(88878), CompareMethod.Text) = 0 Then
                        cationlabel.Text = Resources2.StringTable.LookupText(88886)
                        Label1.Text = Resources2.StringTable.LookupText(89030)
                        Button2.Text = Resources2.StringTable.LookupText(89282)
                        Button1.Text = Resources2.StringTable.LookupText(89352)
                        LinkLabel1.Text = Resources2.StringTable.LookupText(89378)

                    End If
                End If
                If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17788) Then

                    If InStr(Form_Glowna._licenseType, Resources2.StringTable.LookupText(88878), CompareMethod.Text) > 0 Or InStr(Form_Glowna._licenseType, Resources2.StringTable.LookupText(89420), CompareMethod.Text) > 0 Then
                        cationlabel.Text = Resources2.StringTable.LookupText(89428)
                        Label1.Text = Resources2.StringTable.LookupText(89560)
                        Button2.Text = Resources2.StringTable.LookupText(89764)
                        Button1.Text = Resources2.StringTable.LookupText(89818)
                        LinkLabel1.Text = Resources2.StringTable.LookupText(89836)
                    End If
                End If
            End If
        End If


        If Not (Aplikacja_spakowana()) Then
            If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17644) Then

                ' Same test as the packed branch, but with no language-mismatch condition.
                If InStr(Form_Glowna._licenseType, Resources2.StringTable.LookupText(88878), CompareMethod.Text) = 0 Then
                    cationlabel.Text = Resources2.StringTable.LookupText(89878)
                    Label1.Text = Resources2.StringTable.LookupText(89956)
                    Button2.Text = Resources2.StringTable.LookupText(89282)
                    Button1.Text = Resources2.StringTable.LookupText(89352)
                    LinkLabel1.Text = Resources2.StringTable.LookupText(89378)

                End If
            End If
            If My.Settings.AppLanguage = Resources2.StringTable.LookupText(17788) Then

                If InStr(Form_Glowna._licenseType, Resources2.StringTable.LookupText(88878), CompareMethod.Text) > 0 Or InStr(Form_Glowna._licenseType, Resources2.StringTable.LookupText(89420), CompareMethod.Text) > 0 Then
                    cationlabel.Text = Resources2.StringTable.LookupText(90122)
                    Label1.Text = Resources2.StringTable.LookupText(90180)
                    Button2.Text = Resources2.StringTable.LookupText(89764)
                    Button1.Text = Resources2.StringTable.LookupText(89818)
                    LinkLabel1.Text = Resources2.StringTable.LookupText(89836)
                End If
            End If

        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        ' Only the top folder is recreated here; the subfolders from the constructor are not.
        Dim path_apdata As String = System.IO.Path.Combine(Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData), Resources2.StringTable.LookupText(88480))

        If Not (System.IO.Directory.Exists(path_apdata)) Then
            System.IO.Directory.CreateDirectory(path_apdata)
        End If
        ' Opens the app-data folder and then the startup folder through the shell, which usually
        ' gives two explorer windows.
        System.Diagnostics.Process.Start(path_apdata)


        System.Diagnostics.Process.Start(Windows.Forms.Application.StartupPath)
    End Sub
End Class
End Namespace
