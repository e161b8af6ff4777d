Partial Public Class ComunLiqIvaDLL
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Reads the file named by nome line by line and copies the tag values into the form controls.
    ''' Returns False after showing the error when any step throws, and True otherwise, even if
    ''' expected tags were absent.
    ''' </summary>
    Private Function LoadFileXml(ByVal nome As String) As Boolean
        ' Declared outside the Try so the Return after End Try can read it; it starts True and
        ' only the Catch changes it.
        Dim ret As Boolean = True
        ' The Using block sits inside the Try, so when any line throws, the reader is disposed as
        ' control leaves the Using, and the file is already closed by the time the Catch shows its
        ' message.
        Try


            ' TestoOld is the current trimmed line and is shared by the outer loop, the module
            ' loop and the per-module loops. After a module block it holds the "</iv:Modulo>"
            ' line. The outer pass then ends, because the module test is the last check, and the
            ' next pass reads a fresh line.
            Dim TestoOld As String
            ' Scratch text for the value once the opening tag is removed. Every branch overwrites
            ' it, so it only means something inside the branch that just set it.
            Dim ss As String
            ' A missing or unreadable path throws here and is reported by the Catch below.
            Using sr As New System.IO.StreamReader(nome)

            ' EndOfStream is checked only at this level, once per outer pass, and each pass reads
            ' exactly one line here. An empty file never enters the loop, so no control changes
            ' and the function returns True.
            Do While Not sr.EndOfStream

                ' Trim lets indented lines match. Each value element must still sit on one line,
                ' with its opening and closing tags together and the exact "iv:" prefix with no
                ' attributes. A value split over lines yields the wrong text, and lines with no
                ' known tag are skipped.
                TestoOld = sr.ReadLine.Trim

                ' IndexOf = 0 means the tag opens the trimmed line. A tag appearing later on a
                ' line is not matched.
                If TestoOld.IndexOf("<iv:CodiceFornitura>") = 0 Then
                    ' Replace removes every copy of the tag text, not only the leading one. For
                    ' "<iv:CodiceFornitura>ABC</iv:CodiceFornitura>" this step leaves
                    ' "ABC</iv:CodiceFornitura>" and the next one leaves "ABC".
                    ss = TestoOld.Replace("<iv:CodiceFornitura>", "")
                    ' The file value is only compared, never stored, so CodiceFornitura keeps
                    ' whatever it held before the load.
                    Dim CF As String = ss.Replace("</iv:CodiceFornitura>", "")
                    ' A different supply code only warns. Loading goes on with this same tag list
                    ' and still returns True if nothing throws.
                    If CF <> CodiceFornitura.Value Then
                        ' MsgBox is modal, so reading pauses on this line until the user closes
                        ' the warning.
                        MsgBox("'CodiceFornitura'=" + CF + " è diverso da " + CodiceFornitura.Value + vbCrLf + _
                               "potrebbero non essere stati caricati tutti i dati presenti nel file")
                    End If
                End If
                ' The tag checks are separate Ifs rather than ElseIf, so each line is tested
                ' against all of them. A trimmed line opens with only one tag, so at most one of
                ' these branches fires per line and their order does not change the result.
                If TestoOld.IndexOf("<iv:CodiceFiscaleDichiarante>") = 0 Then
                    ss = TestoOld.Replace("<iv:CodiceFiscaleDichiarante>", "")
                    ' Trim works on the whole line only, so spaces inside the element are kept.
                    ' "<iv:CodiceFiscaleDichiarante> AB </iv:CodiceFiscaleDichiarante>" stores "
                    ' AB " with both spaces.
                    CodiceFiscaleDichiarante.Value = ss.Replace("</iv:CodiceFiscaleDichiarante>", "")
                End If
                If TestoOld.IndexOf("<iv:CodiceCarica>") = 0 Then
                    ss = TestoOld.Replace("<iv:CodiceCarica>", "")
                    ' Stored as text without checks. ControlloDatiFrontespizio later accepts only
                    ' empty or exactly "1" to "15", so a file value such as "01" loads here but
                    ' fails there.
                    CodiceCarica.Value = ss.Replace("</iv:CodiceCarica>", "")
                End If
                ' The '>' in the search text keeps this from also matching
                ' <iv:CodiceFiscaleDichiarante>. It likewise keeps <iv:CodiceCarica> apart from
                ' <iv:CodiceCaricaDichiarante>.
                If TestoOld.IndexOf("<iv:CodiceFiscale>") = 0 Then
                    ss = TestoOld.Replace("<iv:CodiceFiscale>", "")
                    ' Loaded as text. ControlloDatiFrontespizio checks it later and, when it
                    ' passes as a VAT number, requires CFDichiarante to be filled.
                    CodiceFiscale.Value = ss.Replace("</iv:CodiceFiscale>", "")
                End If
                If TestoOld.IndexOf("<iv:AnnoImposta>") = 0 Then
                    ss = TestoOld.Replace("<iv:AnnoImposta>", "")
                    ' No range check happens here; the test against 2017 is done only by
                    ' ControlloDatiFrontespizio.
                    AnnoImposta.Value = ss.Replace("</iv:AnnoImposta>", "")
                End If
                If TestoOld.IndexOf("<iv:PartitaIVA>") = 0 Then
                    ss = TestoOld.Replace("<iv:PartitaIVA>", "")
                    ' The value is copied as text, and its VAT number check is left to
                    ' ControlloDatiFrontespizio.
                    PartitaIVA.Value = ss.Replace("</iv:PartitaIVA>", "")
                End If
                If TestoOld.IndexOf("<iv:CFDichiarante>") = 0 Then
                    ss = TestoOld.Replace("<iv:CFDichiarante>", "")
                    ' When this ends up non-empty, ControlloDatiFrontespizio also requires
                    ' CodiceCaricaDichiarante, so a file carrying the declarant code without a
                    ' role code will not pass that check.
                    CFDichiarante.Value = ss.Replace("</iv:CFDichiarante>", "")
                End If
                If TestoOld.IndexOf("<iv:CodiceCaricaDichiarante>") = 0 Then
                    ss = TestoOld.Replace("<iv:CodiceCaricaDichiarante>", "")
                    ' Taken verbatim like CodiceCarica. A missing tag leaves the previous value in
                    ' place, and that value then decides the later role-code check.
                    CodiceCaricaDichiarante.Value = ss.Replace("</iv:CodiceCaricaDichiarante>", "")
                End If
                If TestoOld.IndexOf("<iv:CFIntermediario>") = 0 Then
                    ss = TestoOld.Replace("<iv:CFIntermediario>", "")
                    ' Unlike ImportaDaCsvFrontespizio, filling this field does not set the
                    ' commitment, its date or the intermediary signature. Only
                    ' ImpegnoPresentazione is read, and it comes from its own tag below.
                    CFIntermediario.Value = ss.Replace("</iv:CFIntermediario>", "")
                End If
                If TestoOld.IndexOf("<iv:ImpegnoPresentazione>") = 0 Then
                    ss = TestoOld.Replace("<iv:ImpegnoPresentazione>", "")
                    ' Taken as the raw text between the tags, so whatever value the file carries
                    ' is written as is.
                    ImpegnoPresentazione.Value = ss.Replace("</iv:ImpegnoPresentazione>", "")
                End If
                If TestoOld.IndexOf("<iv:FlagConferma>") = 0 Then
                    ' Only one character is ever read here, whatever the value. The start is just
                    ' past the first '>' and the length always works out to 1. For
                    ' <iv:FlagConferma>1</iv:FlagConferma> the line is 36 long and '</' is at 18,
                    ' so 36 - 18 - 17 = 1 and Substring(17, 1) gives "1". Any character other than
                    ' "1" sets False.
                    Dim NFlag As String = TestoOld.Substring(TestoOld.IndexOf(">") + 1, TestoOld.Length - TestoOld.IndexOf("</") - 17)
                    ' An empty element "<iv:FlagConferma></iv:FlagConferma>" is 35 long with '</'
                    ' at 17, so the one character read is "<" and the flag becomes False. A value
                    ' "10" gives a length of 37 with '</' at 19, so only its "1" is read and the
                    ' flag becomes True.
                    If NFlag = "1" Then FlagConferma.Value = True Else FlagConferma.Value = False
                End If
                If TestoOld.IndexOf("<iv:IdentificativoProdSoftware>") = 0 Then
                    ss = TestoOld.Replace("<iv:IdentificativoProdSoftware>", "")
                End If

                ' The whole module block is read from here up to its closing tag, so the outer
                ' loop never sees those lines. The line right after <iv:Modulo> must be the
                ' NumeroModulo. Any other line, or a number other than 1, 2 or 3, matches no
                ' branch, and lines are then consumed one at a time until </iv:Modulo>.
                If TestoOld.IndexOf("<iv:Modulo>") = 0 Then
                    ' The module number read from the file, not the block's position, chooses the
                    ' L1, L2 or L3 controls. A file whose only block is numbered 2 fills L2 and
                    ' leaves L1 untouched. With two blocks numbered 1, both write L1, and the
                    ' later one wins for each tag present in both.
                    Do While TestoOld.IndexOf("</iv:Modulo>") <> 0
                        ' Reset on each pass, so a number from an earlier line never carries over.
                        Dim NumeroModulo As String = ""
                        ' Inside a module the EndOfStream test does not apply. Past the end of the
                        ' file ReadLine returns Nothing and .Trim throws. So a module with no
                        ' closing tag ends in the Catch and the load returns False.
                        TestoOld = sr.ReadLine.Trim
                        ' When the line is not a NumeroModulo element, neither Replace changes it
                        ' and the whole line becomes NumeroModulo, which then matches none of the
                        ' three numbers.
                        NumeroModulo = TestoOld.Replace("<iv:NumeroModulo>", "")
                        NumeroModulo = NumeroModulo.Replace("</iv:NumeroModulo>", "")
                        ' Plain string comparison: "<iv:NumeroModulo>01</iv:NumeroModulo>" yields
                        ' "01", which is not "1", so that block is skipped.
                        If NumeroModulo = "1" Then
                            ' The loop reads before it tests, so the NumeroModulo line is never
                            ' checked against the module tags. The closing line is itself run
                            ' through every check, matches none, and then stops the loop.
                            Do While TestoOld.IndexOf("</iv:Modulo>") <> 0
                                ' Each pass reads one line and tests it against every tag below. A
                                ' tag that appears twice keeps its last value. A tag that is
                                ' missing leaves its control unchanged from before the load.
                                TestoOld = sr.ReadLine.Trim
                                'Prima parte del file XML
                                'Modulo 1
                                If TestoOld.IndexOf("<iv:Mese>") = 0 Then
                                    ' Month stays text. ModuloCompilato counts a module as not
                                    ' filled when Mese and Trimestre are both empty and no amount
                                    ' is found, so leaving out these tags can make a module
                                    ' without amounts print nothing.
                                    L1Mese.Value = TestoOld.Replace("<iv:Mese>", "")
                                    L1Mese.Value = L1Mese.Value.Replace("</iv:Mese>", "")
                                End If
                                If TestoOld.IndexOf("<iv:Trimestre>") = 0 Then
                                    ' Trimestre is text too. It is the other field that
                                    ' ModuloCompilato tests for emptiness alongside Mese.
                                    L1Trimestre.Value = TestoOld.Replace("<iv:Trimestre>", "")
                                    L1Trimestre.Value = L1Trimestre.Value.Replace("</iv:Trimestre>", "")
                                End If
                                If TestoOld.IndexOf("<iv:Subfornitura>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Subfornitura>", "")
                                    ss = ss.Replace("</iv:Subfornitura>", "")
                                    ' The text is compared with the number 1, so it is converted
                                    ' to a number. "1" or "01" set True and any other number sets
                                    ' False. Text that is not a number throws and stops the load
                                    ' in the Catch.
                                    If ss = 1 Then
                                        L1Subfornitura.Value = True
                                    Else
                                        L1Subfornitura.Value = False
                                    End If
                                End If
                                If TestoOld.IndexOf("<iv:EventiEccezionali>") = 0 Then
                                    ss = TestoOld.Replace("<iv:EventiEccezionali>", "")
                                    ' Copied as text, unlike the amounts that follow.
                                    L1EventiEccezionali.Value = ss.Replace("</iv:EventiEccezionali>", "")
                                End If
                                If TestoOld.IndexOf("<iv:TotaleOperazioniAttive>") = 0 Then
                                    ss = TestoOld.Replace("<iv:TotaleOperazioniAttive>", "")
                                    ' Decimal.Parse follows the current culture, so the file's
                                    ' decimal separator must match it. An empty or non-numeric
                                    ' amount throws and stops the rest of the load, leaving later
                                    ' fields and modules unread.
                                    L1TotaleOperazioniAttive.Value = Decimal.Parse(ss.Replace("</iv:TotaleOperazioniAttive>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:TotaleOperazioniPassive>") = 0 Then
                                    ss = TestoOld.Replace("<iv:TotaleOperazioniPassive>", "")
                                    L1TotaleOperazioniPassive.Value = ss.Replace("</iv:TotaleOperazioniPassive>", "")
                                End If
                                If TestoOld.IndexOf("<iv:IvaEsigibile>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaEsigibile>", "")
                                    ' Decimal.Parse uses the default Number style, which also
                                    ' accepts the culture's group separator. Under a culture with
                                    ' ',' as the decimal separator and '.' as the group separator,
                                    ' "1234.56" is read as 123456, while "1234,56" gives 1234.56.
                                    L1IvaEsigibile.Value = Decimal.Parse(ss.Replace("</iv:IvaEsigibile>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaDetratta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaDetratta>", "")
                                    L1IvaDetratta.Value = Decimal.Parse(ss.Replace("</iv:IvaDetratta>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaDovuta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaDovuta>", "")
                                    L1IvaDovuta.Value = Decimal.Parse(ss.Replace("</iv:IvaDovuta>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:DebitoPrecedente") = 0 Then
                                    ss = TestoOld.Replace("<iv:DebitoPrecedente>", "")
                                    L1DebitoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:DebitoPrecedente>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:ImportoDaVersare>") = 0 Then
                                    ss = TestoOld.Replace("<iv:ImportoDaVersare>", "")
                                    ' The Number style also allows surrounding spaces and a
                                    ' leading sign, so "-15,00" loads as -15.00 under a
                                    ' comma-decimal culture.
                                    L1ImportoDaVersare.Value = Decimal.Parse(ss.Replace("</iv:ImportoDaVersare>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:CreditoAnnoPrecedente>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditoAnnoPrecedente>", "")
                                    L1CreditoAnnoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:CreditoAnnoPrecedente>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:VersamentiAutoUE>") = 0 Then
                                    ss = TestoOld.Replace("<iv:VersamentiAutoUE>", "")
                                    L1VersamentiAutoUE.Value = Decimal.Parse(ss.Replace("</iv:VersamentiAutoUE>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:CreditiImposta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditiImposta>", "")
                                    ' ImportaDaCsvModulo converts with RestDecimalDaStringa
                                    ' instead, which takes either ',' or '.', so the same amount
                                    ' text can load differently from a CSV file and from this file
                                    ' type.
                                    L1CreditiImposta.Value = Decimal.Parse(ss.Replace("</iv:CreditiImposta>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:InteressiDovuti>") = 0 Then
                                    ss = TestoOld.Replace("<iv:InteressiDovuti>", "")
                                    L1InteressiDovuti.Value = Decimal.Parse(ss.Replace("</iv:InteressiDovuti>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:Metodo>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Metodo>", "")
                                    L1Metodo.Value = Decimal.Parse(ss.Replace("</iv:Metodo>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:Acconto>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Acconto>", "")
                                    L1Acconto.Value = Decimal.Parse(ss.Replace("</iv:Acconto>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:CreditoPeriodoPrecedente>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditoPeriodoPrecedente>", "")
                                    L1CreditoPeriodoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:CreditoPeriodoPrecedente>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:ImportoACredito>") = 0 Then
                                    ss = TestoOld.Replace("<iv:ImportoACredito>", "")
                                    L1ImportoACredito.Value = Decimal.Parse(ss.Replace("</iv:ImportoACredito>", ""))
                                End If
                                ' Tags inside a module may come in any order, since every line is
                                ' tested against the whole list.
                                If TestoOld.IndexOf("<iv:IvaCredito>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaCredito>", "")
                                    L1IvaCredito.Value = Decimal.Parse(ss.Replace("</iv:IvaCredito>", ""))
                                End If
                            Loop
                        End If

                        ' Same tags as module 1, written into the L2 controls.
                        If NumeroModulo = "2" Then
                            ' Follows the same reading rules as the module-1 loop: read first,
                            ' then test, and stop on the closing tag.
                            Do While TestoOld.IndexOf("</iv:Modulo>") <> 0
                                TestoOld = sr.ReadLine.Trim

                                If TestoOld.IndexOf("<iv:Mese>") = 0 Then
                                    L2Mese.Value = TestoOld.Replace("<iv:Mese>", "")
                                    L2Mese.Value = L2Mese.Value.Replace("</iv:Mese>", "")
                                End If
                                If TestoOld.IndexOf("<iv:Trimestre>") = 0 Then
                                    L2Trimestre.Value = TestoOld.Replace("<iv:Trimestre>", "")
                                    L2Trimestre.Value = L2Trimestre.Value.Replace("</iv:Trimestre>", "")
                                End If
                                If TestoOld.IndexOf("<iv:Subfornitura>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Subfornitura>", "")
                                    ss = ss.Replace("</iv:Subfornitura>", "")
                                    ' Uses the same numeric comparison as module 1: "1" gives True
                                    ' and "0" gives False, while "S" or an empty element cannot be
                                    ' converted and throws into the Catch.
                                    If ss = 1 Then
                                        L2Subfornitura.Value = True
                                    Else
                                        L2Subfornitura.Value = False
                                    End If
                                End If
                                If TestoOld.IndexOf("<iv:EventiEccezionali>") = 0 Then
                                    ss = TestoOld.Replace("<iv:EventiEccezionali>", "")
                                    L2EventiEccezionali.Value = ss.Replace("</iv:EventiEccezionali>", "")
                                End If
                                If TestoOld.IndexOf("<iv:TotaleOperazioniAttive>") = 0 Then
                                    ss = TestoOld.Replace("<iv:TotaleOperazioniAttive>", "")
                                    L2TotaleOperazioniAttive.Value = Decimal.Parse(ss.Replace("</iv:TotaleOperazioniAttive>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:TotaleOperazioniPassive>") = 0 Then
                                    ss = TestoOld.Replace("<iv:TotaleOperazioniPassive>", "")
                                    L2TotaleOperazioniPassive.Value = Decimal.Parse(ss.Replace("</iv:TotaleOperazioniPassive>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaEsigibile>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaEsigibile>", "")
                                    L2IvaEsigibile.Value = Decimal.Parse(ss.Replace("</iv:IvaEsigibile>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaDetratta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaDetratta>", "")
                                    L2IvaDetratta.Value = Decimal.Parse(ss.Replace("</iv:IvaDetratta>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaDovuta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaDovuta>", "")
                                    L2IvaDovuta.Value = Decimal.Parse(ss.Replace("</iv:IvaDovuta>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:DebitoPrecedente") = 0 Then
                                    ss = TestoOld.Replace("<iv:DebitoPrecedente>", "")
                                    L2DebitoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:DebitoPrecedente>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:ImportoDaVersare>") = 0 Then
                                    ss = TestoOld.Replace("<iv:ImportoDaVersare>", "")
                                    L2ImportoDaVersare.Value = Decimal.Parse(ss.Replace("</iv:ImportoDaVersare>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:CreditoAnnoPrecedente>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditoAnnoPrecedente>", "")
                                    L2CreditoAnnoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:CreditoAnnoPrecedente>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:VersamentiAutoUE>") = 0 Then
                                    ss = TestoOld.Replace("<iv:VersamentiAutoUE>", "")
                                    L2VersamentiAutoUE.Value = Decimal.Parse(ss.Replace("</iv:VersamentiAutoUE>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:CreditiImposta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditiImposta>", "")
                                    L2CreditiImposta.Value = Decimal.Parse(ss.Replace("</iv:CreditiImposta>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:InteressiDovuti>") = 0 Then
                                    ss = TestoOld.Replace("<iv:InteressiDovuti>", "")
                                    L2InteressiDovuti.Value = Decimal.Parse(ss.Replace("</iv:InteressiDovuti>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:Metodo>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Metodo>", "")
                                    L2Metodo.Value = Decimal.Parse(ss.Replace("</iv:Metodo>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:Acconto>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Acconto>", "")
                                    L2Acconto.Value = Decimal.Parse(ss.Replace("</iv:Acconto>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:CreditoPeriodoPrecedente>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditoPeriodoPrecedente>", "")
                                    L2CreditoPeriodoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:CreditoPeriodoPrecedente>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:ImportoACredito>") = 0 Then
                                    ss = TestoOld.Replace("<iv:ImportoACredito>", "")
                                    L2ImportoACredito.Value = Decimal.Parse(ss.Replace("</iv:ImportoACredito>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaCredito>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaCredito>", "")
                                    L2IvaCredito.Value = Decimal.Parse(ss.Replace("</iv:IvaCredito>", ""))
                                End If
                            Loop
                        End If

                        ' Same tags as module 1, written into the L3 controls, apart from the
                        ' extra read after ImportoDaVersare.
                        If NumeroModulo = "3" Then
                            ' In this block Subfornitura is tested before Trimestre. A line opens
                            ' with only one tag, so the order has no effect on what is loaded.
                            Do While TestoOld.IndexOf("</iv:Modulo>") <> 0
                                TestoOld = sr.ReadLine.Trim

                                If TestoOld.IndexOf("<iv:Mese>") = 0 Then
                                    L3Mese.Value = TestoOld.Replace("<iv:Mese>", "")
                                    L3Mese.Value = L3Mese.Value.Replace("</iv:Mese>", "")
                                End If
                                If TestoOld.IndexOf("<iv:Subfornitura>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Subfornitura>", "")
                                    ss = ss.Replace("</iv:Subfornitura>", "")
                                    If ss = 1 Then
                                        L3Subfornitura.Value = True
                                    Else
                                        L3Subfornitura.Value = False
                                    End If
                                End If
                                If TestoOld.IndexOf("<iv:Trimestre>") = 0 Then
                                    L3Trimestre.Value = TestoOld.Replace("<iv:Trimestre>", "")
                                    L3Trimestre.Value = L3Trimestre.Value.Replace("</iv:Trimestre>", "")
                                End If
                                If TestoOld.IndexOf("<iv:EventiEccezionali>") = 0 Then
                                    ss = TestoOld.Replace("<iv:EventiEccezionali>", "")
                                    L3EventiEccezionali.Value = ss.Replace("</iv:EventiEccezionali>", "")
                                End If
                                If TestoOld.IndexOf("<iv:TotaleOperazioniAttive>") = 0 Then
                                    ss = TestoOld.Replace("<iv:TotaleOperazioniAttive>", "")
                                    L3TotaleOperazioniAttive.Value = Decimal.Parse(ss.Replace("</iv:TotaleOperazioniAttive>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:TotaleOperazioniPassive>") = 0 Then
                                    ss = TestoOld.Replace("<iv:TotaleOperazioniPassive>", "")
                                    L3TotaleOperazioniPassive.Value = Decimal.Parse(ss.Replace("</iv:TotaleOperazioniPassive>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaEsigibile>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaEsigibile>", "")
                                    L3IvaEsigibile.Value = Decimal.Parse(ss.Replace("</iv:IvaEsigibile>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:IvaDetratta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaDetratta>", "")
                                    L3IvaDetratta.Value = Decimal.Parse(ss.Replace("</iv:IvaDetratta>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:IvaDovuta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaDovuta>", "")
                                    L3IvaDovuta.Value = ss.Replace("</iv:IvaDovuta>", "")
                                End If

                                If TestoOld.IndexOf("<iv:DebitoPrecedente") = 0 Then
                                    ss = TestoOld.Replace("<iv:DebitoPrecedente>", "")
                                    L3DebitoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:DebitoPrecedente>", ""))
                                End If

                                ' If ImportoDaVersare is on the last line of the file, the extra
                                ' ReadLine below returns Nothing and its Trim throws, sending the
                                ' load to the Catch.
                                If TestoOld.IndexOf("<iv:ImportoDaVersare>") = 0 Then
                                    ss = TestoOld.Replace("<iv:ImportoDaVersare>", "")
                                    L3ImportoDaVersare.Value = Decimal.Parse(ss.Replace("</iv:ImportoDaVersare>", ""))
                                    ' This extra read means the next line is tested only by the
                                    ' checks below this one in the same pass. A Mese, Trimestre or
                                    ' other earlier tag on the line right after ImportoDaVersare
                                    ' is not loaded. A closing </iv:Modulo> on that line still
                                    ' ends the loop, because the Do While test comes next.
                                    TestoOld = sr.ReadLine.Trim
                                End If

                                ' This test and those after it see the line fetched by the extra
                                ' read. With ImportoDaVersare followed by CreditoAnnoPrecedente,
                                ' both amounts load in the same pass.
                                If TestoOld.IndexOf("<iv:CreditoAnnoPrecedente>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditoAnnoPrecedente>", "")
                                    L3CreditoAnnoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:CreditoAnnoPrecedente>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:VersamentiAutoUE>") = 0 Then
                                    ss = TestoOld.Replace("<iv:VersamentiAutoUE>", "")
                                    L3VersamentiAutoUE.Value = Decimal.Parse(ss.Replace("</iv:VersamentiAutoUE>", ""))
                                End If

                                If TestoOld.IndexOf("<iv:CreditiImposta>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditiImposta>", "")
                                    L3CreditiImposta.Value = Decimal.Parse(ss.Replace("</iv:CreditiImposta>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:InteressiDovuti>") = 0 Then
                                    ss = TestoOld.Replace("<iv:InteressiDovuti>", "")
                                    L3InteressiDovuti.Value = Decimal.Parse(ss.Replace("</iv:InteressiDovuti>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:Metodo>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Metodo>", "")
                                    L3Metodo.Value = Decimal.Parse(ss.Replace("</iv:Metodo>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:Acconto>") = 0 Then
                                    ss = TestoOld.Replace("<iv:Acconto>", "")
                                    L3Acconto.Value = Decimal.Parse(ss.Replace("</iv:Acconto>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:CreditoPeriodoPrecedente>") = 0 Then
                                    ss = TestoOld.Replace("<iv:CreditoPeriodoPrecedente>", "")
                                    L3CreditoPeriodoPrecedente.Value = Decimal.Parse(ss.Replace("</iv:CreditoPeriodoPrecedente>", ""))
                                End If
                                If TestoOld.IndexOf("<iv:ImportoACredito>") = 0 Then
                                    ss = TestoOld.Replace("<iv:ImportoACredito>", "")
                                    L3ImportoACredito.Value = Decimal.Parse(ss.Replace("</iv:ImportoACredito>", ""))
                                End If
                                ' IvaCredito is the last test of the pass. The Do While then
                                ' rechecks TestoOld against </iv:Modulo> before the next line is
                                ' read.
                                If TestoOld.IndexOf("<iv:IvaCredito>") = 0 Then
                                    ss = TestoOld.Replace("<iv:IvaCredito>", "")
                                    L3IvaCredito.Value = Decimal.Parse(ss.Replace("</iv:IvaCredito>", ""))
                                End If
                            Loop
                        End If
                    Loop
                End If
            Loop
            End Using


        Catch ex As Exception
            ' Every failure lands here, including parse errors halfway through the file. Controls
            ' filled before the error keep their new values and the rest keep the old ones, so a
            ' failed load can leave the form partly updated.
            System.Windows.Forms.MessageBox.Show("Non è possibile caricare correttamente i dati dal file selezionato: " & vbCrLf & ex.Message)
            ' This is the only place that sets False. btnOpenFile_Click then shows its own message
            ' based on this value, so a failed load produces two dialogs in a row.
            ret = False
        End Try

        ' The Using has already closed the file here, on both the normal path and the failing
        ' path.
        Return ret

    End Function


    ''' <summary>
    ''' A delegate type for handlers that take no arguments and return nothing.
    ''' </summary>
    Public Delegate Sub ChiudiEventHandler()

    ''' <summary>
    ''' This Sub has no Handles clause, so it runs only if attached with AddHandler, and its body is
    ''' empty.
    ''' </summary>
    Private Sub ComunLiqIvaDLL_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)

    End Sub

    ''' <summary>
    ''' The body is empty, so the Load event of TabControl1 does nothing here.
    ''' </summary>
    Private Sub TabControl1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.Load

    End Sub

    ''' <summary>
    ''' The handler body is empty, so leaving CodiceFiscaleDichiarante runs no checks; its value is
    ''' tested only by ControlloDatiFrontespizio.
    ''' </summary>
    Private Sub CodiceFiscaleDichiarante_zLeave(Valore As Object, ValorePrec As Object) Handles CodiceFiscaleDichiarante.zLeave

    End Sub

End Class
