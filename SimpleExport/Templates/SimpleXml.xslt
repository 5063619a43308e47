<?xml version="1.0" encoding="utf-8"?>
<!-- Plain export: one Document per index row, one element per field named by the field's name
     (spaces become _). The variable Batch, when the job has one, is the Batch attribute. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="xml" encoding="utf-8" indent="yes"/>
  <xsl:param name="Batch" select="''"/>
  <xsl:template match="/Index">
    <Documents Batch="{$Batch}">
      <xsl:for-each select="Record">
        <Document>
          <xsl:for-each select="Field">
            <xsl:element name="{translate(@Name, ' ', '_')}">
              <!-- An empty field stays an empty element (<Name/>, or in full with Force XML Closing Tag). -->
              <xsl:if test="string(.) != ''">
                <xsl:value-of select="."/>
              </xsl:if>
            </xsl:element>
          </xsl:for-each>
        </Document>
      </xsl:for-each>
    </Documents>
  </xsl:template>
</xsl:stylesheet>
