<?xml version="1.0" encoding="utf-8"?>
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>
  <xsl:template match="/SimpleIndex">
    <html>
      <head>
        <title>SimpleReport</title>
      </head>
      <body style="font-size:{Styles/FontSize}pt">
        <table>
          <xsl:if test="Styles/ShowBorders = 'True'">
            <xsl:attribute name="border">1</xsl:attribute>
          </xsl:if>
          <xsl:for-each select="Index">
            <tr>
              <xsl:for-each select="Field">
                <td>
                  <xsl:if test="@bold = 'True'">
                    <xsl:attribute name="style">font-weight:bold</xsl:attribute>
                  </xsl:if>
                  <xsl:choose>
                    <xsl:when test="@url = 'True'">
                      <a href="{Link}"><xsl:value-of select="Text"/></a>
                    </xsl:when>
                    <xsl:otherwise>
                      <xsl:value-of select="."/>
                    </xsl:otherwise>
                  </xsl:choose>
                </td>
              </xsl:for-each>
            </tr>
          </xsl:for-each>
        </table>
      </body>
    </html>
  </xsl:template>
</xsl:stylesheet>
