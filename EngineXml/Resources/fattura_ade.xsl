<?xml version="1.0" encoding="utf-8"?>
<!-- The tax agency's layout of a FatturaPA invoice, in its plainest form: each block of the file under its own title. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>
  <xsl:template match="/">
    <html>
      <head>
        <meta charset="utf-8"/>
        <title>FATTURA ELETTRONICA</title>
        <style>body{font-family:Verdana,sans-serif;font-size:11px} h2{font-size:13px;border-bottom:1px solid #000} dt{font-weight:bold;float:left;width:260px} dd{margin-left:270px}</style>
      </head>
      <body>
        <h1>FATTURA ELETTRONICA - versione <xsl:value-of select="/*/@versione"/></h1>
        <div id="trasmissione">
          <h2>Dati relativi alla trasmissione</h2>
          <xsl:apply-templates select="/*/FatturaElettronicaHeader/DatiTrasmissione"/>
        </div>
        <h2>Dati del cedente / prestatore</h2>
        <xsl:apply-templates select="/*/FatturaElettronicaHeader/CedentePrestatore"/>
        <h2>Dati del cessionario / committente</h2>
        <xsl:apply-templates select="/*/FatturaElettronicaHeader/CessionarioCommittente"/>
        <xsl:for-each select="/*/FatturaElettronicaBody">
          <h2>Dati generali del documento</h2>
          <xsl:apply-templates select="DatiGenerali/DatiGeneraliDocumento"/>
          <xsl:for-each select="DatiBeniServizi/DettaglioLinee">
            <h2>Linea <xsl:value-of select="NumeroLinea"/></h2>
            <xsl:call-template name="campi"/>
          </xsl:for-each>
          <xsl:for-each select="DatiBeniServizi/DatiRiepilogo">
            <h2>Riepilogo aliquota <xsl:value-of select="AliquotaIVA"/></h2>
            <xsl:call-template name="campi"/>
          </xsl:for-each>
          <xsl:for-each select="DatiPagamento/DettaglioPagamento">
            <h2>Dettaglio pagamento</h2>
            <xsl:call-template name="campi"/>
          </xsl:for-each>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
  <xsl:template match="*">
    <xsl:call-template name="campi"/>
  </xsl:template>
  <xsl:template name="campi">
    <dl>
      <xsl:for-each select=".//*[not(*)]">
        <dt><xsl:value-of select="local-name()"/></dt>
        <dd><xsl:value-of select="."/></dd>
      </xsl:for-each>
    </dl>
  </xsl:template>
</xsl:stylesheet>
