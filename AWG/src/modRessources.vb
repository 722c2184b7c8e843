' Supplies fixed HTML fragments and an image-extension check for generated pages. Each shared
' function builds and returns a new string for callers to splice into page markup. The module
' keeps no shared state, and its functions need no call order. The JS functions wrap each script
' in an HTML comment inside a SCRIPT element. HeadMeta returns meta tags, and DivHtml builds a
' footer from a per-folder configuration object.
Imports System.Drawing
Imports System
Imports System.text
Imports System.Drawing.Drawing2D

Module modRessources
#Region "Ressources - Divers"
    ''' <summary>
    ''' Returns True only for an exact, case-sensitive match that includes the leading dot, so
    ''' ".jpg" passes while ".JPG" and "jpg" do not.
    ''' </summary>
    Friend Function ExtensionEstConnu(ByVal sEntree As String) As Boolean
        ExtensionEstConnu = False
        ' Each test runs only while the result is still False, so the first match fixes the
        ' result.
        If ExtensionEstConnu = False Then ExtensionEstConnu = (sEntree = ".gif")
        If ExtensionEstConnu = False Then ExtensionEstConnu = (sEntree = ".bmp")
        If ExtensionEstConnu = False Then ExtensionEstConnu = (sEntree = ".png")
        If ExtensionEstConnu = False Then ExtensionEstConnu = (sEntree = ".jpeg")
        If ExtensionEstConnu = False Then ExtensionEstConnu = (sEntree = ".jpe")
        If ExtensionEstConnu = False Then ExtensionEstConnu = (sEntree = ".jpg")
    End Function
#End Region
#Region "Ressources HTML (Tpl/Js/Nuls)"
#Region "JS"
    Friend Class JS
        Public Shared Function div_head_JSMotDePasse() As String
            Dim sTpl As String = ""
            sTpl &= "<SCRIPT TYPE=text/javascript LANGUAGE=JavaScript>" & vbCrLf
            sTpl &= "<!--" & vbCrLf
            ' The generated t(s) rejects an empty password field with an alert; otherwise it
            ' navigates the page.
            sTpl &= "function t(s)" & vbCrLf
            sTpl &= "{" & vbCrLf
            sTpl &= "var d = ""_awg."";" & vbCrLf
            sTpl &= "if ((document.f.p.value == null) || (document.f.p.value == ''))" & vbCrLf
            sTpl &= "alert('Mot de passe invalide.');" & vbCrLf
            ' The target URL is the fixed prefix, then the typed password, then the suffix passed
            ' as s, so the password becomes part of a relative file name.
            sTpl &= "else this.location.href = d + document.f.p.value + s;" & vbCrLf
            sTpl &= "}" & vbCrLf
            sTpl &= "//-->" & vbCrLf
            sTpl &= "</SCRIPT>"
            sTpl &= ""
            div_head_JSMotDePasse = sTpl
        End Function
        ''' <summary>
        ''' Emits a helper that opens a browser window centred on the screen, with the size given by
        ''' the caller.
        ''' </summary>
        Public Shared Function div_head_JSPopupCentrée() As String
            Dim sTpl As String = ""
            sTpl &= vbCrLf
            sTpl &= "<SCRIPT TYPE=text/javascript LANGUAGE=JavaScript>" & vbCrLf
            sTpl &= "<!--" & vbCrLf
            sTpl &= "function PopupCentree(page,largeur,hauteur,options){" & vbCrLf
            ' For example, a screen height of 768 and a hauteur of 500 give top = (768 - 500) / 2
            ' = 134.
            sTpl &= "var top=(screen.height-hauteur)/2;" & vbCrLf
            sTpl &= "var left=(screen.width-largeur)/2;" & vbCrLf
            ' The caller's options string is appended after a comma, so it must hold further
            ' window.open features, not a leading comma.
            sTpl &= "window.open(page,"""",""top=""+top+"",left=""+left+"",width=""+largeur+"",height=""+hauteur+"",""+options);}" & vbCrLf
            sTpl &= "//-->" & vbCrLf
            sTpl &= "</SCRIPT>" & vbCrLf
            sTpl &= vbCrLf
            div_head_JSPopupCentrée = sTpl
        End Function
        Public Shared Function div_head_JSSupprimerFrames() As String
            Dim sTpl As String = ""
            sTpl &= "<SCRIPT TYPE=text/javascript LANGUAGE=JavaScript>" & vbCrLf
            sTpl &= "<!--" & vbCrLf
            ' When the page is loaded inside a frameset, the top window is sent to this page's own
            ' location, so the page replaces the frameset.
            sTpl &= "if (top.frames.length!=0) top.location=self.document.location;" & vbCrLf
            sTpl &= "//-->" & vbCrLf
            sTpl &= "</SCRIPT>"
            sTpl &= ""
            div_head_JSSupprimerFrames = sTpl
        End Function
        Public Shared Function div_head_JSImg1l() As String
            Dim sTpl As String = ""
            sTpl &= "<SCRIPT TYPE=text/javascript LANGUAGE=JavaScript>" & vbCrLf
            sTpl &= "<!--" & vbCrLf
            ' Applies the image's first filter without playing it. The checks skip browsers whose
            ' images have no filters collection.
            sTpl &= "function JSImg1l(img){"
            sTpl &= "if(img && img.filters && img.filters[0]){"
            sTpl &= "img.filters[0].apply();"
            sTpl &= "}"
            sTpl &= "}" & vbCrLf
            sTpl &= "//-->" & vbCrLf
            sTpl &= "</SCRIPT>"
            sTpl &= ""
            div_head_JSImg1l = sTpl
        End Function
        Public Shared Function div_head_JSImg1() As String
            Dim sTpl As String = ""
            sTpl &= "<SCRIPT TYPE=text/javascript LANGUAGE=JavaScript>" & vbCrLf
            sTpl &= "<!--" & vbCrLf
            ' Same as JSImg1l, but it also plays the filter after applying it, which runs the
            ' transition.
            sTpl &= "function JSImg1(img){"
            sTpl &= "if(img && img.filters && img.filters[0]){"
            sTpl &= "img.filters[0].apply();"
            sTpl &= "img.filters[0].play();"
            sTpl &= "}"
            sTpl &= "}" & vbCrLf
            sTpl &= "//-->" & vbCrLf
            sTpl &= "</SCRIPT>"
            sTpl &= ""
            div_head_JSImg1 = sTpl
        End Function

        Public Shared Function div_head_JSOpenDiaporama() As String
            Dim sTpl As String = ""
            sTpl &= "<SCRIPT LANGUAGE=""JavaScript"">" & vbCrLf
            sTpl &= "<!--" & vbCrLf
            sTpl &= "function OpenDiaporama()" & vbCrLf
            sTpl &= "{" & vbCrLf
            ' The fixed window name "diapo" makes repeated calls load "0.htm" into the same named
            ' window.
            sTpl &= "var hWnd = window.open(""0.htm"",""diapo"",""width=700,height=500,top=0,left=0,status=no,toolbar=no,location=no,menubar=yes,resizable=yes,scrollbars=no"");" & vbCrLf
            sTpl &= "}" & vbCrLf
            sTpl &= "//-->" & vbCrLf
            sTpl &= "</SCRIPT>" & vbCrLf
            div_head_JSOpenDiaporama = sTpl
        End Function
    End Class
#End Region
#Region "HeadMeta"
    Friend Class HeadMeta
        Public Shared Function div_head_MetaNoIndex() As String
            ' Asks search robots neither to index the page nor to follow its links.
            div_head_MetaNoIndex = "<META NAME=""ROBOTS"" CONTENT=""NOINDEX, NOFOLLOW"">"
        End Function
        Public Shared Function div_head_MetaTransition() As String
            ' Requests a reveal transition lasting one second when the page is entered.
            div_head_MetaTransition = "<META http-equiv=""Page-Enter"" CONTENT=""RevealTrans(Duration=1,Transition=23)"">"
        End Function
        Public Shared Function div_head_MetaAWGRef() As String
            Dim sTpl As String = ""
            sTpl &= "<meta name=""GENERATOR"" content=""AWG - Album Web Generator - www.albumwebgen.example"">" & vbCrLf
            ' Embeds the no-index tag, so any page carrying this reference block is also excluded
            ' from robots.
            sTpl &= div_head_MetaNoIndex() & vbCrLf
            div_head_MetaAWGRef = sTpl
        End Function
    End Class
#End Region
#Region "DivHtml"
    Friend Class DivHtml
        Public Shared Function CommunBasDePageAWG(ByVal oCfgXml As PropertiesByFolderC) As String
            Dim sTpl As String = ""
            sTpl &= "<p align=center>"
            ' The print link appears only when PrintTxt is non-empty, and its text is inserted as
            ' given, without HTML encoding.
            If oCfgXml.PrintTxt <> "" Then
                sTpl &= "<a href=""#"" OnClick=""window.print();""><SMALL><SMALL>&nbsp;&nbsp;" & oCfgXml.PrintTxt & "&nbsp;&nbsp;</SMALL></SMALL></a><br>"
            End If
            ' The tooltip holds the current date in the current culture's long format, so the
            ' output changes from one day to the next.
            sTpl &= "<a title=""Généré par AWG le " & Now.ToLongDateString & """ target=_blank href=""http://www.albumwebgen.example"">"
            sTpl &= "<SMALL><SMALL>&nbsp;&nbsp;AWG&nbsp;&nbsp;</SMALL></SMALL>"
            sTpl &= "</a>"
            sTpl &= "</p>"
            CommunBasDePageAWG = sTpl
        End Function
    End Class
#End Region
#End Region
End Module
