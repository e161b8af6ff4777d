<?xml version="1.0" encoding="utf-8"?>
<!-- The program's own layout of a FatturaPA invoice: parties, document data, lines, VAT summary, payments. -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform">
  <xsl:output method="html" encoding="utf-8" indent="yes"/>
  <xsl:template match="/">
    <html>
      <head>
        <meta charset="utf-8"/>
        <title>Fattura elettronica</title>
        <style>body{font-family:Arial,sans-serif;font-size:12px} table{border-collapse:collapse;width:100%} td,th{border:1px solid #999;padding:3px} th{background:#ddd} .n{text-align:right}</style>
      </head>
      <body>
        <xsl:for-each select="/*/FatturaElettronicaHeader">
          <div id="trasmissione">
            <p>Versione <xsl:value-of select="/*/@versione"/> - Progressivo invio <xsl:value-of select="DatiTrasmissione/ProgressivoInvio"/> - Codice destinatario <xsl:value-of select="DatiTrasmissione/CodiceDestinatario"/> <xsl:value-of select="DatiTrasmissione/PECDestinatario"/></p>
          </div>
          <table>
            <tr><th>Cedente / prestatore</th><th>Cessionario / committente</th></tr>
            <tr>
              <td><xsl:apply-templates select="CedentePrestatore"/></td>
              <td><xsl:apply-templates select="CessionarioCommittente"/></td>
            </tr>
          </table>
        </xsl:for-each>
        <xsl:for-each select="/*/FatturaElettronicaBody">
          <xsl:for-each select="DatiGenerali/DatiGeneraliDocumento">
            <h3><xsl:value-of select="TipoDocumento"/> n. <xsl:value-of select="Numero"/> del <xsl:value-of select="Data"/> (<xsl:value-of select="Divisa"/>)</h3>
            <xsl:for-each select="Causale"><p><xsl:value-of select="."/></p></xsl:for-each>
          </xsl:for-each>
          <table>
            <tr><th>N.</th><th>Descrizione</th><th>Quantità</th><th>Prezzo</th><th>Totale</th><th>IVA %</th></tr>
            <xsl:for-each select="DatiBeniServizi/DettaglioLinee">
              <tr>
                <td><xsl:value-of select="NumeroLinea"/></td>
                <td><xsl:value-of select="Descrizione"/></td>
                <td class="n"><xsl:value-of select="Quantita"/> <xsl:value-of select="UnitaMisura"/></td>
                <td class="n"><xsl:value-of select="PrezzoUnitario"/></td>
                <td class="n"><xsl:value-of select="PrezzoTotale"/></td>
                <td class="n"><xsl:value-of select="AliquotaIVA"/> <xsl:value-of select="Natura"/></td>
              </tr>
            </xsl:for-each>
          </table>
          <h4>Riepilogo IVA</h4>
          <table>
            <tr><th>Aliquota</th><th>Natura</th><th>Imponibile</th><th>Imposta</th><th>Esigibilità</th></tr>
            <xsl:for-each select="DatiBeniServizi/DatiRiepilogo">
              <tr>
                <td class="n"><xsl:value-of select="AliquotaIVA"/></td>
                <td><xsl:value-of select="Natura"/></td>
                <td class="n"><xsl:value-of select="ImponibileImporto"/></td>
                <td class="n"><xsl:value-of select="Imposta"/></td>
                <td><xsl:value-of select="EsigibilitaIVA"/></td>
              </tr>
            </xsl:for-each>
          </table>
          <p>Totale documento: <b><xsl:value-of select="DatiGenerali/DatiGeneraliDocumento/ImportoTotaleDocumento"/></b></p>
          <xsl:for-each select="DatiPagamento/DettaglioPagamento">
            <p>Pagamento <xsl:value-of select="ModalitaPagamento"/> scadenza <xsl:value-of select="DataScadenzaPagamento"/> importo <xsl:value-of select="ImportoPagamento"/> <xsl:value-of select="IBAN"/></p>
          </xsl:for-each>
        </xsl:for-each>
      </body>
    </html>
  </xsl:template>
  <xsl:template match="CedentePrestatore|CessionarioCommittente">
    <b><xsl:value-of select="DatiAnagrafici/Anagrafica/Denominazione"/><xsl:value-of select="DatiAnagrafici/Anagrafica/Nome"/><xsl:text> </xsl:text><xsl:value-of select="DatiAnagrafici/Anagrafica/Cognome"/></b><br/>
    P.IVA <xsl:value-of select="DatiAnagrafici/IdFiscaleIVA/IdPaese"/><xsl:value-of select="DatiAnagrafici/IdFiscaleIVA/IdCodice"/> C.F. <xsl:value-of select="DatiAnagrafici/CodiceFiscale"/><br/>
    <xsl:value-of select="Sede/Indirizzo"/><xsl:text> </xsl:text><xsl:value-of select="Sede/NumeroCivico"/> - <xsl:value-of select="Sede/CAP"/><xsl:text> </xsl:text><xsl:value-of select="Sede/Comune"/> (<xsl:value-of select="Sede/Provincia"/>) <xsl:value-of select="Sede/Nazione"/>
  </xsl:template>
</xsl:stylesheet>
