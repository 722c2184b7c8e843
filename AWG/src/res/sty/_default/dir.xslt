<?xml version="1.0" encoding="utf-8"?>
<!-- _awg/_dir.xml -> _awg/_d.htm : the album page of one folder. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/Dir">
    <html>
      <head>
        <title><xsl:value-of select="@Name"/></title>
        <link rel="stylesheet" type="text/css" href="_awg.css"/>
      </head>
      <body>
        <h2><xsl:value-of select="@Name"/></h2>
        <p>
          <xsl:if test="Awg/@ReturnLink = '1'"><a href="../../index.htm" target="_top">Retour</a> | </xsl:if>
          <xsl:if test="@NameP"><a href="../../{@NamePE}/index.htm" target="_top">&lt; <xsl:value-of select="@NameP"/></a> | </xsl:if>
          <xsl:if test="@NameS"><a href="../../{@NameSE}/index.htm" target="_top"><xsl:value-of select="@NameS"/> &gt;</a> | </xsl:if>
          <a href="_m.htm">Mosaïque</a>
          <xsl:if test="Files/F"> | <a href="1d.htm">Diaporama</a></xsl:if>
        </p>
        <xsl:if test="Dirs/D">
          <p>
            <xsl:for-each select="Dirs/D">
              <a href="../{@NameE}/index.htm" target="_top"><xsl:value-of select="@Name"/></a><br/>
            </xsl:for-each>
          </p>
        </xsl:if>
        <p>
          <xsl:for-each select="Files/F">
            <a href="{@Idx}.htm">
              <xsl:choose>
                <xsl:when test="@MinS = '1'"><img class="Thumb" src="{@NameE}.s.jpeg" alt="{@Name}" border="0"/></xsl:when>
                <xsl:otherwise><img class="Thumb" src="../{@NameCF}" alt="{@Name}" border="0"/></xsl:otherwise>
              </xsl:choose>
            </a>
            <xsl:text> </xsl:text>
          </xsl:for-each>
        </p>
        <p><small><xsl:value-of select="Files/@Count"/> image(s) - <xsl:value-of select="Files/@Size"/></small></p>
        <p align="center">
          <xsl:if test="Awg/@PrintTxt"><a href="#" onclick="window.print();"><small><xsl:value-of select="Awg/@PrintTxt"/></small></a><br/></xsl:if>
          <xsl:if test="Awg/@FooterTxt">
            <xsl:choose>
              <xsl:when test="Awg/@FooterUrl"><a href="{Awg/@FooterUrl}" target="_top"><small><xsl:value-of select="Awg/@FooterTxt"/></small></a></xsl:when>
              <xsl:otherwise><small><xsl:value-of select="Awg/@FooterTxt"/></small></xsl:otherwise>
            </xsl:choose>
          </xsl:if>
        </p>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
