' Turns one Prestazione record into an XML entry element for a performed service, using VB XML
' literals with embedded expressions. BuildEntry reads the record's codes, dates, quantity and
' amounts. It takes performer and facility details from the PrestazioneEntry fields and from the
' owning control's m_codPresidio, so these must be filled before the call. Some relationships
' appear only when the record carries a prescribed national code, a note or an access type. The
' booking, priority and fixed V=A; encounter relationships are written in every entry.
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic
Imports System.ServiceModel
Imports System.Xml.XPath
Imports System.Xml.Linq
Imports System.Xml.Serialization

Imports System.IO.Compression

Partial Public Class InteropUserControl
    Inherits UserControl

    ''' <summary>
    ''' Handlers matching these parameterless delegates receive neither sender nor event data, so
    ''' their arguments cannot tell them which control raised the event.
    ''' </summary>
    Public Delegate Sub ClickEventHandler()
    Public Delegate Sub DblClickEventHandler()
    Public Delegate Sub WSErrorEventHandler()

    Partial Friend Class PrestazioneEntry
        ''' <summary>
        ''' Becomes the text of representedOrganization/name in every entry. If it is Nothing, the
        ''' embedded expression adds no content and the name element is written empty rather than
        ''' left out.
        ''' </summary>
        Public organizationName As String
        ''' <summary>
        ''' Fiscal code of the performer, used as the extension of the performer id whose assigning
        ''' authority is Ministero Economia e Finanze. If it is left Nothing, the VB XML literal
        ''' omits the extension attribute instead of writing it empty.
        ''' </summary>
        Public performerCf As String
        ''' <summary>
        ''' Owning control. Its m_codPresidio fills the facility id under asOrganizationPartOf, so
        ''' it must be set before BuildEntry is called.
        ''' </summary>
        Public owner As InteropUserControl

        ''' <summary>
        ''' The tree is returned by assigning it to the function name. Each call builds a new
        ''' XElement, so entries for several Prestazione records can be added to one document
        ''' without sharing nodes. Codes, dates, quantity and amounts are inserted as the record
        ''' holds them, with no conversion or formatting here.
        ''' </summary>
        Public Function BuildEntry(p As Prestazione) As XElement

            ' When Trim(p.CodNaz) is empty, only an XML comment stands in for the prescription
            ' relationship; Trim turns Nothing into an empty string. For priority, exactly "16874"
            ' gives displayName Timing critical, while any other value, e.g. "16869" or an empty
            ' code, gives Routine; the code itself is copied unchanged either way. CodNota and
            ' TipoAccesso use VB string equality, where Nothing equals "", so either one being
            ' Nothing or empty drops its whole relationship, because an embedded Nothing adds no
            ' node. TestoNota is written only alongside CodNota. The department id extension is
            ' always "0".
            BuildEntry = <entry xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance">
                     <observation classCode="OBS" moodCode="PRMS">
                         <code code=<%= p.codice %> codeSystem="2.16.840.1.113883.2.9.2.160.6.11" codeSystemName="Catalogo Prestazioni della regione Puglia" codeSystemVersion="-">
                             <originalText>
                                 <reference value=<%= p.ID %>/>
                             </originalText>
                             <qualifier>
                                 <value code=<%= p.CodBrancaPrest %> codeSystem="2.16.840.1.113883.2.9.2.160.6.10" codeSystemName="Catalogo Branche della Regione Puglia"/>
                             </qualifier>
                             <qualifier><!--
											Il campo, valorizzato unicamente per prescrizioni specialistiche,
											contiene il codice del catalogo regionale della prestazione erogata
										        --><value code=<%= p.CodReg %> codeSystem="2.16.840.1.113883.2.9.2.160.6.12" codeSystemName="Catalogo prestazioni della Regione Puglia"/>
                             </qualifier>

                         </code>
                         <!--effectiveTime xsi:type="IVL_TS"-->
                         <effectiveTime xsi:type="IVL_TS">
                             <!-- $dataInizioErogazione" -->
                             <low value=<%= p.dataIniErog %>/>
                             <!-- $dataFineErogazione" -->
                             <high value=<%= p.dataFineErog %>/>
                         </effectiveTime>
                         <performer>
                             <!--time value=<%= todayTime %>/(facoltativo)-->
                             <assignedEntity>
                                 <id root="2.16.840.1.113883.2.9.4.3.2" extension=<%= performerCf %> assigningAuthorityName="Ministero Economia e Finanze"/>
                                 <representedOrganization>
                                     <!--Codice Reparto-->
                                     <id root="2.16.840.1.113883.2.9.4.1.6" extension="0" assigningAuthorityName="Ministero della Salute"/>
                                     <name><%= organizationName %></name>
                                     <!--Codice Presidio = Codice Struttura/Laboratorio/STS11-->
                                     <asOrganizationPartOf>
                                         <id root="2.16.840.1.113883.2.9.4.1.2" extension=<%= owner.m_codPresidio %> assigningAuthorityName="Ministero della Salute"/>
                                     </asOrganizationPartOf>
                                 </representedOrganization>
                             </assignedEntity>
                         </performer>
                         <entryRelationship typeCode="COMP">
                             <supply classCode="SPLY" moodCode="EVN">
                                 <independentInd value="false"/>
                                 <quantity unit="1" value=<%= p.Qta %>/>
                             </supply>
                         </entryRelationship>

                         <entryRelationship typeCode="REFR">
                             <observation classCode="OBS" moodCode="DEF">
                                 <code code="2.3" codeSystem="2.16.840.1.113883.2.9.6.1.48" codeSystemName="Tipologie importi" codeSystemVersion="1" displayName="Tariffa della prestazione specialistica applicata al cittadino al lordo dello sconto"/>
                                 <!--$prezzo-->
                                 <value xsi:type="MO" value=<%= p.Ticket %>/>
                                 <entryRelationship typeCode="REFR">
                                     <observation classCode="OBS" moodCode="DEF">
                                         <code code="2.4" codeSystem="2.16.840.1.113883.2.9.6.1.48" codeSystemName="Tipologie importi" codeSystemVersion="1" displayName="Prezzo rimborso"/>
                                         <!-- $prezzoRimborso -->
                                         <value xsi:type="MO" value=<%= p.Rimborso %>/>
                                     </observation>
                                 </entryRelationship>
                             </observation>
                         </entryRelationship>

                         <%= If(Trim(p.CodNaz) = "", <!-- Non c'è il codprescritto poichè Prestazione Aggiunta (Prelievo)-->,
                                <entryRelationship typeCode="SAS">
                                    <!-- Dati sulla prescrizione della prestazione -->
                                    <observation classCode="OBS" moodCode="RQO">
                                        <!--
										Il campo _ di output per l'erogatore ed _ impostato dal medico prescrittore unicamente
										per prescrizioni specialistiche;
										contiene il codice del catalogo regionale della prestazione prescritta.
									-->
                                        <code code=<%= p.CodNaz %> codeSystem="2.16.840.1.113883.2.9.2.160.6.12" codeSystemName="Catalogo prestazioni della Regione Puglia" codeSystemVersion="-"></code>
                                    </observation>
                                </entryRelationship>) %>

                         <entryRelationship typeCode="SAS">
                             <!-- Dati sulla prenotazione della prestazione -->
                             <encounter classCode="ENC" moodCode="APT">
                                 <!--
										Il campo, presente unicamente per prescrizioni specialistiche,
										_ valorizzato con la data nel formato aaaammgg.
										Come da definizione del PNGLA la data _ riferita all'assegnazione 
										di una disponibilit_ di prestazione susseguente ad una specifica richiesta
									-->
                                 <effectiveTime value=<%= p.dataPrenotazione %>/>
                                 <!--
										Il campo, presente unicamente per prescrizioni specialistiche, _ valorizzato con: 
										(16874 T=timing critical) 1: utente a cui devono essere garantiti i tempi massimi di attesa, dunque al SAC garanziaTempiMax=1. 
										(16869 R=routine) 0: utente che non rientra nella categoria precedente, dunque al SAC garanziaTempiMax=0. 
									-->
                                 <%= If(p.garanziaTempiMax <> "16874",
                                <priorityCode code=<%= p.garanziaTempiMax %> codeSystem="2.16.840.1.113883.5.7" codeSystemName="ActPriority" displayName="Routine"/>,
                                <priorityCode code=<%= p.garanziaTempiMax %> codeSystem="2.16.840.1.113883.5.7" codeSystemName="ActPriority" displayName="Timing critical"/>) %>
                             </encounter>
                         </entryRelationship>

                         <!-- inserito campo obbligatorio per indicare la modalità con cui viene erogata una prestazione-->
                         <entryRelationship typeCode="SAS">
                             <encounter classCode="ENC" moodCode="INT">
                                 <text>V=A;</text>
                             </encounter>
                         </entryRelationship>


<%= If(p.CodNota = "", Nothing,
       <entryRelationship typeCode="SUBJ" inversionInd="true">
           <act classCode="ACT" moodCode="EVN">
               <code code=<%= p.CodNota %> codeSystem="2.16.840.1.113883.6.1" codeSystemName="LOINC" codeSystemVersion="2.19" displayName="Annotation Comment"/>
               <text><%= p.TestoNota %></text>
           </act>
       </entryRelationship>
) %>

<%= If(p.TipoAccesso = "", Nothing,
       <entryRelationship typeCode="SAS">
           <encounter classCode="ENC" moodCode="APT">
               <code code=<%= p.TipoAccesso %> codeSystemName="ActEncounterCode" codeSystem="2.16.840.1.113883.5.4"/>
           </encounter>
       </entryRelationship>
) %>

                     </observation>
                 </entry>

        End Function

    End Class
End Class
