' Shows a file's contents in a text box, falling back to a printable byte view when the file reads
' as empty text or cannot be read as text. Setting _CurrentFile triggers the load. F12 and the
' position toolbar button both pass the window and its layout and screen counters to the shared
' placement routine. Load and disposal read and write those counters and the window placement in
' awg-config.xml, appending _InstanceID to the form's Name in every key so that several viewers
' keep separate settings. Nothing is saved unless the window is in its normal state.
Option Strict On
Imports System.IO

Public Class ViewerText

    ''' <summary>
    ''' Suffix added to every config key and passed to the placement helpers; it has to be set
    ''' before the form loads for the stored settings to be read under that suffix.
    ''' </summary>
    Friend _InstanceID As String = ""
    Private m_ShowHorizontal As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private m_CurrentFile As String
    Private m_NextPosition As Integer = 0
    Private m_NextScreen As Integer = 0

    Public Property _CurrentFile() As String
        Get
            Return m_CurrentFile
        End Get
        Set(ByVal Value As String)
            ' Assigning the current path again does not reload the file. Because VB compares
            ' Nothing and the empty string as equal, assigning an empty path before any file has
            ' been set does nothing either.
            If m_CurrentFile = Value Then
                Exit Property
            End If
            m_CurrentFile = Value
            ' Load errors are swallowed here so a bad path never escapes the setter;
            ' FIC_ChargeEnTxt already writes its own error text into the box.
            Try
                FIC_ChargeEnTxt(m_CurrentFile, True, Me.TextBox1)
            Catch ex As Exception

            End Try
        End Set

    End Property

    Private Sub ViewerText_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F12
                ' Same placement call as the toolbar's position button, so the key and the button
                ' share one cycle.
                PositionsDeFenetrePlacer(Me, m_NextPosition, m_NextScreen)
        End Select
    End Sub

    Private Sub ViewerText_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim oCfg As MainAWG.Cfg = New MainAWG.Cfg
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")
        Me.m_NextPosition = CInt(Val(oCfg.Read(Me.Name & Me._InstanceID & "m_NextPosition", "0", sCfgFile)))
        Me.m_NextScreen = CInt(Val(oCfg.Read(Me.Name & Me._InstanceID & "m_NextScreen", "0", sCfgFile)))

        PositionsDeFenetreRestaurer(Me, Me._InstanceID)
    End Sub

    Private Sub ViewerText_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Disposed

        If Me.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim oCfg As MainAWG.Cfg = New MainAWG.Cfg
        Dim sCfgFile As String = Path.Combine(Application.StartupPath, "awg-config.xml")
        PositionsDeFenetreSauver(Me, Me._InstanceID)
        oCfg.Write(Me.Name & Me._InstanceID & "m_NextPosition", CStr(Me.m_NextPosition), sCfgFile)
        oCfg.Write(Me.Name & Me._InstanceID & "m_NextScreen", CStr(Me.m_NextScreen), sCfgFile)
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Select Case True
            Case e.Button.Equals(Me.tbbPos)
                PositionsDeFenetrePlacer(Me, Me.m_NextPosition, Me.m_NextScreen)
        End Select
    End Sub

    ''' <summary>
    ''' Loads in two passes: a full text read first, then, if that produced nothing or failed, a
    ''' byte-by-byte view of the same file. An empty path leaves the box untouched.
    ''' </summary>
    Private Function FIC_ChargeEnTxt(ByVal NomDeFic As String, ByVal TenteEnTxt As Boolean, ByVal objTxtBox As System.Windows.Forms.TextBox) As Boolean
        Dim ligne As String
        Dim LongBuffer, CptLig As Integer
        Dim filenum As Long
        Dim r As System.IO.StreamReader
        Dim fi As FileInfo
        Dim fs As FileStream
        If NomDeFic = "" Then Exit Function
        Dim Estokay As Boolean = False
        Try
            fi = New FileInfo(NomDeFic)
        Catch ex As Exception
            objTxtBox.Text = "Exception: " & ex.Message
            Exit Function
        End Try

        Try
            r = fi.OpenText
            objTxtBox.Text = r.ReadToEnd
            ' An empty file also counts as not okay, so it goes through the byte view and ends up
            ' showing only the heading.
            Estokay = (objTxtBox.Text <> "")
        Catch e As Exception
            objTxtBox.Text = "File could not be opened or read." & vbCrLf & _
                "Please verify that the filename is correct, and that you have read permissions for the desired directory." & vbCrLf & vbCrLf & _
                "Exception: " & e.Message

        Finally
            If r IsNot Nothing Then r.Close()
        End Try

        ' The box is left editable whichever path was taken.
        objTxtBox.ReadOnly = False

        ' A failed text read reaches this point with its error message already in the box. The
        ' byte view then replaces that message, either with the dump or with the same error text.
        If Not Estokay Then
            Dim FichBinaireSupérieur3k As Boolean = False
            Try
                ligne += vbCrLf & New String(" "c, 2) & "Fichier à contenu binaire ... " & vbCrLf & vbCrLf & New String(" "c, 2)
                fs = fi.OpenRead
                While fs.Position < fs.Length
                    LongBuffer = CInt(fs.ReadByte)
                    Select Case LongBuffer
                        ' Control bytes, space, DEL and 128 to 160 appear as dots. Every other
                        ' byte goes through Chr, which maps it using the system's ANSI code page.
                        Case 0 To 32
                            ligne = ligne & "."
                        Case 127 To 160
                            ligne = ligne & "."
                        Case Else
                            ligne = ligne & Chr(CInt(LongBuffer))
                    End Select
                    filenum = filenum + 1
                    CptLig += 1
                    ' The counter resets only after passing 64, so each dump line holds 65 bytes
                    ' before a line break and a two-space indent.
                    If CptLig > 64 Then
                        CptLig = 0
                        ligne = ligne & vbCrLf & New String(" "c, 2)
                    End If
                    ' After 3073 bytes the stream jumps to the last 3072. For a 10000-byte file,
                    ' bytes 0 to 3072 are shown, then 6928 to 9999; a shorter file goes on unbroken.
                    If filenum > 3072 And Not (FichBinaireSupérieur3k) And fs.Position < fs.Length - 3072 Then
                        ' The flag limits the jump to a single one, and the position test makes
                        ' sure it only skips forward past unread bytes, never back over bytes
                        ' already shown.
                        FichBinaireSupérieur3k = True
                        fs.Position = (fs.Length - 3072)
                        CptLig = 0
                        ligne = ligne & vbCrLf & vbCrLf
                        ligne = ligne & New String(" "c, 2) & "Etc...  Passons aux 3 derniers Ko." & vbCrLf & vbCrLf & New String(" "c, 2)
                    End If
                End While
                ' Written only once the loop ends, so a read error partway through shows the error
                ' text instead of a partial dump.
                objTxtBox.Text = ligne
            Catch e As Exception
                objTxtBox.Text = "File could not be opened or read." & vbCrLf & _
                                 "Please verify that the filename is correct, and that you have read permissions for the desired directory." & vbCrLf & vbCrLf & _
                                 "Exception: " & e.Message
            Finally
                If fs IsNot Nothing Then fs.Close()
            End Try
        End If
    End Function

    ''' <summary>
    ''' Replaces every occurrence of CarAvant in Entree with CarApres by repeatedly splicing at the
    ''' first match and dropping one character there. For "a;b;c" with ";" and ",", the first match
    ''' at 2 gives "a,b;c", the next at 4 gives "a,b,c", and the loop stops when InStr returns 0.
    ''' </summary>
    Private Function CHN_RemplCar(ByVal Entree As String, ByVal CarAvant As String, ByVal CarApres As String) As String
        ' A runtime error moves execution on to the next statement, so the function returns
        ' whatever the result holds at that point.
        On Error Resume Next
        CHN_RemplCar = Entree
        While InStr(1, CHN_RemplCar, CarAvant) <> 0
            CHN_RemplCar = Strings.Left(CHN_RemplCar, InStr(1, CHN_RemplCar, CarAvant) - 1) & CarApres & Mid(CHN_RemplCar, InStr(1, CHN_RemplCar, CarAvant) + 1)
        End While
    End Function 'CHN_RemplCar

End Class
