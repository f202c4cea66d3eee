<?xml version="1.0" encoding="utf-8"?>
<!--
  Plain view of an e-invoice (FatturaElettronica, FatturaElettronicaSemplificata) or of an SdI
  notice: each group of the XML (FatturaElettronicaHeader, CedentePrestatore, DettaglioLinee,
  DatiRiepilogo, ...) as a heading with a table of its fields, in the file's order. The build
  copies this one file beside Sollerix.exe under every stylesheet name the program looks for
  (Sollerix.vbproj).
-->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>

  <xsl:template match="/">
    <html>
      <head>
        <meta http-equiv="Content-Type" content="text/html; charset=utf-8"/>
        <title><xsl:value-of select="local-name(*)"/></title>
        <style>
          body { font-family: Arial, sans-serif; font-size: 10pt; }
          h2 { font-size: 11pt; margin: 12px 0 2px 0; }
          table { border-collapse: collapse; }
          td { border: 1px solid #bbbbbb; padding: 2px 6px; }
          td.campo { background-color: #eeeeee; }
        </style>
      </head>
      <body>
        <xsl:apply-templates select="*"/>
      </body>
    </html>
  </xsl:template>

  <!-- A group: its name, the table of its fields, then its inner groups. -->
  <xsl:template match="*[*]">
    <h2><xsl:value-of select="local-name()"/></h2>
    <table>
      <xsl:for-each select="*[not(*)]">
        <tr>
          <td class="campo"><xsl:value-of select="local-name()"/></td>
          <td><xsl:value-of select="."/></td>
        </tr>
      </xsl:for-each>
    </table>
    <xsl:apply-templates select="*[*]"/>
  </xsl:template>
</xsl:stylesheet>
