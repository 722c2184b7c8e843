<?xml version="1.0" encoding="utf-8"?>
<!-- _awg/_dir.xml -> index.htm beside the pictures : the welcome page. With a password (P = 1),
     the word typed leads into _awg.<password>/, the folder named after it. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/Dir">
    <html>
      <head>
        <title><xsl:value-of select="@Name"/></title>
        <script type="text/javascript">
          function t(s) {
            var d = "_awg.";
            if (document.f.p.value == '') alert('Mot de passe invalide.');
            else location.href = d + document.f.p.value + s;
          }
        </script>
      </head>
      <body style="background-color: {Awg/@css_bgc}; color: {Awg/@css_color}; font-family: {Awg/@css_font}; text-align: center">
        <h1><xsl:value-of select="@Name"/></h1>
        <p><xsl:value-of select="Awg/@Free1Txt"/></p>
        <xsl:choose>
          <xsl:when test="Awg/@P = '1'">
            <form name="f" onsubmit="t('/_d.htm'); return false;">
              Mot de passe : <input type="password" name="p"/>
              <input type="button" value="Entrer" onclick="t('/_d.htm')"/>
            </form>
          </xsl:when>
          <xsl:otherwise>
            <p><a href="_awg/_d.htm" style="color: {Awg/@css_color}">Entrer</a></p>
          </xsl:otherwise>
        </xsl:choose>
        <xsl:if test="Awg/@ReturnLink = '1'"><p><a href="../index.htm" style="color: {Awg/@css_color}">Sortir</a></p></xsl:if>
        <p><xsl:value-of select="Awg/@Free2Txt"/></p>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
