<?xml version="1.0" encoding="utf-8"?>
<!-- The one generic sample stylesheet: every program's XML export as headed tables, one table a
     record. The build copies it as Sample\xsl\Sample_<ext>.Xsl beside each program. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/*">
    <html><head><title><xsl:value-of select="name()"/></title></head>
      <body>
        <h1><xsl:value-of select="name()"/></h1>
        <xsl:for-each select="*">
          <h2><xsl:value-of select="name()"/>&#160;<xsl:value-of select="position()"/></h2>
          <xsl:apply-templates select="." mode="table"/>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
  <xsl:template match="*" mode="table">
    <table border="1" cellspacing="0" cellpadding="2">
      <xsl:for-each select="*">
        <tr>
          <th align="left"><xsl:value-of select="name()"/></th>
          <td>
            <xsl:choose>
              <xsl:when test="*"><xsl:apply-templates select="." mode="table"/></xsl:when>
              <xsl:otherwise><xsl:value-of select="."/></xsl:otherwise>
            </xsl:choose>
          </td>
        </tr>
      </xsl:for-each>
    </table>
  </xsl:template>
</xsl:stylesheet>
