<?xml version="1.0" encoding="utf-8"?>
<!-- _awg/_tmp.xml -> _awg/N.htm : one picture, its large thumbnail when there is one. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/File">
    <html>
      <head>
        <title><xsl:value-of select="@Name"/></title>
        <xsl:if test="@T = '1'"><meta http-equiv="Page-Enter" content="RevealTrans(Duration=1,Transition=23)"/></xsl:if>
        <link rel="stylesheet" type="text/css" href="_awg.css"/>
      </head>
      <body>
        <p align="center">
          <xsl:if test="@Pr"><a href="{@CurrentIdx - 1}.htm">&lt; <xsl:value-of select="@Pr"/></a> | </xsl:if>
          <a href="_d.htm">Album</a> | <a href="{@CurrentIdx}d.htm">Diaporama</a>
          <xsl:if test="@Sv"> | <a href="{@CurrentIdx + 1}.htm"><xsl:value-of select="@Sv"/> &gt;</a></xsl:if>
        </p>
        <p align="center">
          <a href="../{@NameE}"><img src="{@Name}.b.jpeg" onerror="this.onerror=null; this.src='../{@NameE}';" alt="{@Name}" border="0"/></a>
          <br/><xsl:value-of select="@Name"/>
        </p>
        <xsl:if test="@PrintTxt"><p align="center"><a href="#" onclick="window.print();"><small><xsl:value-of select="@PrintTxt"/></small></a></p></xsl:if>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
