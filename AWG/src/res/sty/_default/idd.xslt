<?xml version="1.0" encoding="utf-8"?>
<!-- _awg/_tmp.xml -> _awg/Nd.htm : the slideshow, moving to the next picture after @Diapo
     seconds and from the last back to the first. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/File">
    <xsl:variable name="next">
      <xsl:choose>
        <xsl:when test="@Sv"><xsl:value-of select="@CurrentIdx + 1"/></xsl:when>
        <xsl:otherwise>1</xsl:otherwise>
      </xsl:choose>
    </xsl:variable>
    <html>
      <head>
        <title><xsl:value-of select="@Name"/></title>
        <meta http-equiv="refresh" content="{@Diapo};url={$next}d.htm"/>
        <link rel="stylesheet" type="text/css" href="_awg.css"/>
      </head>
      <body>
        <p align="center"><a href="{@CurrentIdx}.htm">Arrêter le diaporama</a></p>
        <p align="center"><img src="{@Name}.b.jpeg" onerror="this.onerror=null; this.src='../{@NameE}';" alt="{@Name}"/></p>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
