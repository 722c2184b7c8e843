<?xml version="1.0" encoding="utf-8"?>
<!-- _awg/_dir.xml -> _awg/_m.htm : the mosaic of thumbnails, Awg/@C columns wide. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:variable name="c" select="number(/Dir/Awg/@C)"/>
  <xsl:template match="/Dir">
    <html>
      <head>
        <title><xsl:value-of select="@Name"/></title>
        <link rel="stylesheet" type="text/css" href="_awg.css"/>
      </head>
      <body>
        <p><a href="_d.htm"><xsl:value-of select="@Name"/></a></p>
        <table>
          <xsl:for-each select="Files/F[position() mod $c = 1 or $c = 1]">
            <tr>
              <xsl:for-each select=". | following-sibling::F[position() &lt; $c]">
                <td align="center">
                  <a href="{@Idx}.htm">
                    <xsl:choose>
                      <xsl:when test="@MinS = '1'"><img class="Thumb" src="{@NameE}.s.jpeg" alt="{@Name}" border="0"/></xsl:when>
                      <xsl:otherwise><img class="Thumb" src="../{@NameCF}" alt="{@Name}" border="0"/></xsl:otherwise>
                    </xsl:choose>
                  </a>
                </td>
              </xsl:for-each>
            </tr>
          </xsl:for-each>
        </table>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
