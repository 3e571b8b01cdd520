<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8"/>
  <xsl:template match="/">
    <html><body><p>Должник по данным документа: <xsl:value-of select="/doc/DEBTOR"/></p></body></html>
  </xsl:template>
</xsl:stylesheet>
