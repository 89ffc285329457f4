<?xml version="1.0" encoding="UTF-8"?>
<!-- The original chain of a CFDI 4.0 (cadena original), the data file GenerarCFDI40 loads from
     the branch's utilities folder. The tax authority publishes its own stylesheet; this is the
     plainest one that yields the chain for the nodes 059 builds: "||", then the value of every
     attribute of the voucher and of its nodes in document order, each after a "|" (the seal,
     the certificate and the schema location left out, as are the addenda and the stamp, which
     are not part of the chain; a complement such as the payments one is), then "||". -->
<xsl:stylesheet version="1.0" xmlns:xsl="http://www.w3.org/1999/XSL/Transform" xmlns:cfdi="http://www.sat.gob.mx/cfd/4"
                xmlns:tfd="http://www.sat.gob.mx/TimbreFiscalDigital">
  <xsl:output method="text" encoding="UTF-8"/>
  <xsl:template match="/">|<xsl:apply-templates select="cfdi:Comprobante"/>||</xsl:template>
  <xsl:template match="*">
    <xsl:for-each select="@*[local-name() != 'Sello' and local-name() != 'Certificado' and local-name() != 'schemaLocation']">|<xsl:value-of select="normalize-space(.)"/></xsl:for-each>
    <xsl:apply-templates select="*[not(self::cfdi:Addenda or self::tfd:TimbreFiscalDigital)]"/>
  </xsl:template>
</xsl:stylesheet>
