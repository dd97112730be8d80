' Reads and writes fields of result lists by field name, choosing between typed lists and late
' binding by the value of GruppoWS. It also holds helpers for web-service XML: building
' namespace-blind XPath strings, searching node trees recursively, and building CDA fragments as
' XML literals. Other helpers move bytes between files and arrays and post JSON over HTTPS with a
' client certificate. The two recursive searches also store the node they find in the shared
' fields nlElencoIncarichi and nlIncarico, so callers can read those fields after a search. Errors
' in field access are shown with MsgBox instead of being thrown.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.IO
Imports System.Net
Imports System.Runtime.InteropServices
Imports System.Security.Cryptography.X509Certificates
Imports System.Xml

Partial Public Class InteropUserControl
    Inherits UserControl

    ''' <summary>
    ''' Late-bound collection indexed by ArrayIndex; it is used only when GruppoWS is not
    ''' GRUPPOWS_RIDEMA_SAR, and each element is reached through CallByName.
    ''' </summary>
    Private FieldArray As Object

    ''' <summary>
    ''' For GRUPPOWS_RIDEMA_SAR the field name is upper-cased, so "codDiagnosi" and "CODDIAGNOSI"
    ''' match the same case, and it selects which of three lists ArrayIndex indexes. There is no Try
    ''' in that branch, so an index outside the chosen list raises to the caller, while the
    ''' late-bound branch catches it and returns "".
    ''' </summary>
    Public Property OutputArray(ByVal FieldName As String, ByVal ArrayIndex As Integer) As String
        Get
            Dim v As String
            Select Case GruppoWS
                Case GRUPPOWS_RIDEMA_SAR
                    Select Case UCase(FieldName)
                        Case "ID"
                            v = m_ElencoPrestazioni(ArrayIndex).ID
                        Case "CODPRODPREST"
                            v = m_ElencoPrestazioni(ArrayIndex).codice
                        Case "CODPRODPRESTNAZ"
                            v = m_ElencoPrestazioni(ArrayIndex).CodNaz
                        Case "CODCATALOGOPRESCR"
                            v = m_ElencoPrestazioni(ArrayIndex).CodReg
                        Case "CODCATALOGOEROG"
                            v = m_ElencoPrestazioni(ArrayIndex).CodCatErog
                        Case "DESCRPRODPREST"
                            v = m_ElencoPrestazioni(ArrayIndex).Desc
                        Case "QUANTITA"
                            v = m_ElencoPrestazioni(ArrayIndex).Qta
                        Case "PREZZO"
                            v = m_ElencoPrestazioni(ArrayIndex).Ticket
                        Case "PREZZORIMBORSO"
                            v = m_ElencoPrestazioni(ArrayIndex).Rimborso
                        Case "CODNOTA"
                            v = m_ElencoPrestazioni(ArrayIndex).CodNota
                        Case "DESCRTESTOLIBERONOTE"
                            v = m_ElencoPrestazioni(ArrayIndex).TestoNota
                        Case "CODDIAGNOSI"
                            v = m_ElencoPrestazioni(ArrayIndex).CodDiagnosi
                        Case "DESCRIZIONEDIAGNOSI"
                            v = m_ElencoPrestazioni(ArrayIndex).TestoDiagnosi
                        Case "TIPOACCESSO"
                            v = m_ElencoPrestazioni(ArrayIndex).TipoAccesso

                        ' From here ArrayIndex counts anomalies in m_ElencoAnomalie, not services,
                        ' so the same index can be valid for one field name and out of range for
                        ' another.
                        Case "CODESITO"
                            v = m_ElencoAnomalie(ArrayIndex).codice
                        Case "ESITO"
                            v = m_ElencoAnomalie(ArrayIndex).descrizione
                        Case "TIPOERRORE"
                            v = m_ElencoAnomalie(ArrayIndex).TipoErrore


                        Case "FLAGEROG"
                            v = m_ElencoPrestazioni(ArrayIndex).flagErog
                        Case "STATOPRESC"
                            v = m_ElencoPrestazioni(ArrayIndex).statoPresc
                        Case "QUANTITAEROGATA"
                            v = m_ElencoPrestazioni(ArrayIndex).quantitaErogata
                        Case "DATAFINEEROG"
                            v = m_ElencoPrestazioni(ArrayIndex).dataFineErog

                        Case "GARANZIATEMPIMAX"
                            v = m_ElencoPrestazioni(ArrayIndex).garanziaTempiMax

                        ' Role fields index m_ElencoRuoli, a third list with its own length.
                        Case "CODRUOLOISTITUZIONALE"
                            v = m_ElencoRuoli(ArrayIndex).codRuoloIstituzionale
                        Case "DESCRUOLOISTITUZIONALE"
                            v = m_ElencoRuoli(ArrayIndex).descRuoloIstituzionale
                        Case "CODSTRUTTURA"
                            v = m_ElencoRuoli(ArrayIndex).codStruttura
                        Case "DESCSTRUTTURA"
                            v = m_ElencoRuoli(ArrayIndex).descStruttura
                        Case "CODAMMINISTRAZIONE"
                            v = m_ElencoRuoli(ArrayIndex).codAmministrazione
                        Case "DESCAMMINISTRAZIONE"
                            v = m_ElencoRuoli(ArrayIndex).descAmministrazione

                        Case "CODBRANCAPREST"
                            v = m_ElencoPrestazioni(ArrayIndex).CodBrancaPrest


                        ' An unknown name shows a modal message and still returns "", so callers
                        ' cannot tell an empty value from an unhandled name by the result alone.
                        Case Else
                            MsgBox("Nome campo: " & FieldName & " non gestito")
                            v = ""
                    End Select
                Case Else
                    Try
                        ' Any failure, such as a missing property, a bad index or an unset
                        ' FieldArray, lands in the Catch. The Object result is assigned to String
                        ' without a cast because Option Strict is Off.
                        v = CallByName(FieldArray(ArrayIndex), FieldName, CallType.Get)
                    Catch ex As Exception
                        MsgBox("Errore in lettura campo Array: " & FieldName &
                               "(" & ArrayIndex & ")")
                        v = ""
                    End Try
            End Select
            Return v
        End Get
        Set(value As String)
            ' Only service fields can be written in this branch. Anomaly and role names fall into
            ' Case Else, show the "non gestito" message and change nothing.
            Select Case GruppoWS
                Case GRUPPOWS_RIDEMA_SAR
                    Select Case UCase(FieldName)
                        Case "ID"
                            m_ElencoPrestazioni(ArrayIndex).ID = value
                        Case "CODPRODPREST"
                            m_ElencoPrestazioni(ArrayIndex).codice = value
                        Case "CODPRODPRESTNAZ"
                            m_ElencoPrestazioni(ArrayIndex).CodNaz = value
                        Case "CODCATALOGOPRESCR"
                            m_ElencoPrestazioni(ArrayIndex).CodReg = value
                        Case "CODCATALOGOEROG"
                            m_ElencoPrestazioni(ArrayIndex).CodCatErog = value
                        Case "DESCRPRODPREST"
                            m_ElencoPrestazioni(ArrayIndex).Desc = value
                        Case "QUANTITA"
                            m_ElencoPrestazioni(ArrayIndex).Qta = value
                        Case "PREZZO"
                            m_ElencoPrestazioni(ArrayIndex).Ticket = value
                        Case "PREZZORIMBORSO"
                            m_ElencoPrestazioni(ArrayIndex).Rimborso = value
                        Case "CODNOTA"
                            m_ElencoPrestazioni(ArrayIndex).CodNota = value
                        Case "DESCRTESTOLIBERONOTE"
                            m_ElencoPrestazioni(ArrayIndex).TestoNota = value
                        Case "CODDIAGNOSI"
                            m_ElencoPrestazioni(ArrayIndex).CodDiagnosi = value
                        Case "DESCRIZIONEDIAGNOSI"
                            m_ElencoPrestazioni(ArrayIndex).TestoDiagnosi = value
                        Case "TIPOACCESSO"
                            m_ElencoPrestazioni(ArrayIndex).TipoAccesso = value
                        Case "FLAGEROG"
                            m_ElencoPrestazioni(ArrayIndex).flagErog = value
                        Case "STATOPRESC"
                            m_ElencoPrestazioni(ArrayIndex).statoPresc = value
                        Case "QUANTITAEROGATA"
                            m_ElencoPrestazioni(ArrayIndex).quantitaErogata = value
                        Case "DATAFINEEROG"
                            m_ElencoPrestazioni(ArrayIndex).dataFineErog = value
                        Case "GARANZIATEMPIMAX"
                            m_ElencoPrestazioni(ArrayIndex).garanziaTempiMax = value
                        Case "CODBRANCAPREST"
                            m_ElencoPrestazioni(ArrayIndex).CodBrancaPrest = value
                        Case Else
                            MsgBox("Nome campo: " & FieldName & " non gestito")
                    End Select
                ' Any other group writes a property by name, late bound, on an element of
                ' FieldArray, the entries that InputField created.
                Case Else
                    Try
                        ' CallType.Let assigns value to the named property of the element; a
                        ' failure is reported with MsgBox and leaves the element unchanged.
                        CallByName(FieldArray(ArrayIndex), FieldName, CallType.Let, value)
                    Catch ex As Exception
                        MsgBox("Errore in scrittura campo Array: " & FieldName &
                               "(" & ArrayIndex & ")")
                    End Try
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The value comes from m_SendError; assigning to this property has no effect because the
    ''' setter is empty.
    ''' </summary>
    Public Property SendError As Boolean
        Get
            Return m_SendError
        End Get
        Set(value As Boolean)
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as SendError: reads m_SendErrorMessage and ignores assignments.
    ''' </summary>
    Public Property SendErrorMessage As String
        Get
            Return m_SendErrorMessage
        End Get
        Set(value As String)
        End Set
    End Property

#Region "more public methods and properties"
    ''' <summary>
    ''' Overloads hides the base member by name and forwards to MyBase, so COM clients see a plain
    ''' Boolean property.
    ''' </summary>
    Public Overloads Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(value As Boolean)
            MyBase.Visible = value
        End Set
    End Property

    Public Overloads Property Enabled() As Boolean
        Get
            Return MyBase.Enabled
        End Get
        Set(value As Boolean)
            MyBase.Enabled = value
        End Set
    End Property

    ' Useful ActiveX control property
    Public Overloads Property ForegroundColor() As Integer
        Get
            ' Converts between System.Drawing.Color and the integer OLE color that COM hosts pass.
            Return ActiveXControlHelpers.GetOleColorFromColor(Me.ForeColor)
        End Get
        Set(value As Integer)
            Me.ForeColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    ' Useful ActiveX control property
    Public Overloads Property BackgroundColor() As Integer
        Get
            Return ActiveXControlHelpers.GetOleColorFromColor(Me.BackColor)
        End Get
        Set(value As Integer)
            Me.BackColor = ActiveXControlHelpers.GetColorFromOleColor(value)
        End Set
    End Property

    ' Please comment out this function if you wish to use the
    ' non-default Visual Basic UserControl BackgroundImage circuitry.  The
    ' default UserControl BackgroundImage circuitry destroys translucency
    ' of the background image when set dynamically.
    Public Overrides Property BackgroundImage() As Image
        Get
            ' Always returns Nothing, whatever the base class holds.
            Return Nothing
        End Get
        Set(value As Image)
            If value IsNot Nothing Then
                MsgBox("Setting the background image of an Interop UserControl is not supported, " &
                       "please use a PictureBox instead.", MsgBoxStyle.Information)
            End If

            ' The base image is cleared for every assignment, including Nothing, so no background
            ' image is ever kept.
            MyBase.BackgroundImage = Nothing
        End Set
    End Property
#End Region

#Region "Custom Functions"
    Private Shared Function xmlPath(ByVal s As String) As String
        Dim iPos As Integer
        Dim sTmp As String
        Dim sSearch As String
        Dim sRet As String

        sSearch = s
        sRet = "/*"
        iPos = 1

        Do While iPos > 0
            ' InStr is 1-based and returns 0 when no "/" is left; the last segment is still
            ' appended before the loop condition ends the loop.
            iPos = InStr(sSearch, "/")
            If iPos > 0 Then
                sTmp = Mid(sSearch, 1, iPos - 1)
                sSearch = Mid(sSearch, iPos + 1)
            Else
                sTmp = sSearch
            End If
            sRet = sRet & "/*[local-name()='" & sTmp & "']"
        Loop

        xmlPath = sRet
    End Function

    'lettura di un file dal disco 
    Private Function File2Array(ByVal sFile As String) As Byte()
        Dim oFile As FileInfo
        Dim oReader As FileStream
        Dim lngFileLength As Long
        Dim aBytResult As Byte()
        Dim bytFileData As Byte()
        oFile = New FileInfo(sFile)
        oReader = oFile.OpenRead()
        lngFileLength = oReader.Length
        If lngFileLength > 0 Then
            ' ReDim takes the upper bound, so length - 1 gives exactly length bytes.
            ReDim bytFileData((lngFileLength - 1))
            oReader.Read(bytFileData, 0, lngFileLength)
            oReader.Close()
            aBytResult = bytFileData
        Else
            oReader.Close()
            aBytResult = Nothing
        End If
        Return aBytResult
    End Function

    'Salva su disco da array di byte 
    Private Function Array2File(ByVal byteData As Byte(), ByVal sFile As String) As Integer
        ' Errors from the delete are ignored, so a missing file is not a failure; the delete
        ' targets CurDir plus sFile, while the FileStream below opens sFile as given.
        On Error Resume Next
        File.Delete(CurDir() & "\" & sFile)
        On Error GoTo Array2File_Err

        ' FileMode.Create truncates an existing file or creates a new one.
        Dim fs As FileStream = New FileStream(sFile, FileMode.Create)
        fs.Write(byteData, 0, byteData.Length)
        fs.Close()

        ' Returns 0 on success and -1 on any error after the delete, including a Nothing byteData.
        Array2File = 0
        Exit Function
Array2File_Err:
        If fs IsNot Nothing Then fs.Close()
        Array2File = -1
    End Function

    ' function to loop through nodes and sub-nodes to find XMLtag
    Public Function RecurseNodeElencoIncarichi(ByVal node As XmlNode, ByVal nodeName As String) As XmlNode
        Dim elem As XmlNode
        Dim retNode As XmlNode = Nothing
        If node.ChildNodes.Count > 0 Then
            For Each elem In node
                If node.Name = nodeName Then
                    nlElencoIncarichi = node
                    Return node
                End If
                retNode = RecurseNodeElencoIncarichi(elem, nodeName)
                If retNode IsNot Nothing Then Return retNode
            Next
        End If
        Return retNode
    End Function

    ' function to loop through nodes and sub-nodes to find XMLtag
    Public Function RecurseNodeIncarico(ByVal node As XmlNode, ByVal nodeName As String) As XmlNodeList
        Dim elem As XmlNode
        Dim retNodeList As XmlNodeList = Nothing
        If node.ChildNodes.Count > 0 Then
            For Each elem In node
                If node.Name = nodeName Then
                    nlIncarico = node
                    Return node.ChildNodes
                End If
                retNodeList = RecurseNodeIncarico(elem, nodeName)
                If retNodeList IsNot Nothing Then Return retNodeList
            Next
        End If
        Return retNodeList
    End Function

    ''' <summary>
    ''' Posts message as JSON to My.Settings.LogServerUrl, authenticating with the client
    ''' certificate named in settings. It returns True only if the request is written and the
    ''' response stream is read without an exception; the response body is read and then discarded.
    ''' </summary>
    Public Shared Function SendPostMessage(ByVal message As String) As Boolean
        Dim ret As Boolean

        ' WebRequest.Create returns a WebRequest; the narrowing to HttpWebRequest is implicit
        ' because Option Strict is Off.
        Dim req As HttpWebRequest = WebRequest.Create(My.Settings.LogServerUrl)
        req.ContentType = "application/json"
        req.Method = "POST"

        ' The certificate is loaded before the Try, so a missing file or a wrong password throws
        ' to the caller instead of returning False.
        Dim Cert1 As X509Certificate2 = New X509Certificate2(My.Settings.LogCertPath,
                                                             My.Settings.LogCertPassword)
        req.ClientCertificates.Add(Cert1)

        Try
        Using streamWriter = New StreamWriter(req.GetRequestStream())
            streamWriter.Write(message)
            streamWriter.Close()

        End Using
            ' GetResponse throws a WebException for HTTP error statuses, so a rejected post ends
            ' in the Catch and returns False.
            Dim httpResponse As HttpWebResponse = req.GetResponse()
            Using streamReader = New StreamReader(httpResponse.GetResponseStream())
                Dim result = streamReader.ReadToEnd()
                ret = True
            End Using
        Catch ex As Exception
            ret = False
        End Try

        Return ret
    End Function

    ''' <summary>
    ''' Builds the CDA ClinicalDocument root with a VB XML literal. The default namespace
    ''' urn:hl7-org:v3 on the root applies to every element written inside this literal. rootId and
    ''' rootAuthorityName fill both id and setId, so the two always carry the same extension.
    ''' todayTime is inserted as given, so the caller supplies the value already formatted.
    ''' </summary>
    Private Function FSE_cda_headers(ByVal todayTime As String,
                                       ByVal confidentialityCode As String,
                                       ByVal rootId As String,
                                       ByVal rootAuthorityName As String) As XElement

        ' ClinicalDocument release 2018
        Dim rdoc As XElement
        rdoc = <ClinicalDocument xmlns="urn:hl7-org:v3"
                                 xmlns:mif="urn:hl7-org:v3/mif"
                                 xmlns:xsi="http://www.w3.org/2001/XMLSchema-instance"
                                 xsi:schemaLocation="urn:hl7-org:v3 CDA.xsd">
                   <realmCode code="IT"/>
                   <typeId root="2.16.840.1.113883.1.3" extension="POCD_HD000040"/>
                   <templateId root="2.16.840.1.113883.2.9.10.1.1" extension="2018.09"/>
                   <id root="2.16.840.1.113883.2.9.2.80.3.1.4.4" extension=<%= rootId %> assigningAuthorityName=<%= rootAuthorityName %>/>
                   <code code="11502-2" codeSystem="2.16.840.1.113883.6.1" codeSystemName="LOINC" codeSystemVersion="2.19"
                         displayName="Referto di Laboratorio"/>
                   <title>Referto di Laboratorio</title>
                   <effectiveTime value=<%= todayTime %>/>
                   <confidentialityCode code="N" codeSystem="2.16.840.1.113883.5.25"
                                        codeSystemName="HL7 Confidentiality" displayName="Normal">
                       <translation code="AN" codeSystem="2.16.840.1.113883.2.9.2.80.3.1.6.1" codeSystemName="SOLE"
                                    displayName="Accesso Normale"/>
                   </confidentialityCode>
                   <languageCode code="ita-IT"/>
                   <setId root="2.16.840.1.113883.2.9.2.80.3.1.4.4" extension=<%= rootId %>
                          assigningAuthorityName=<%= rootAuthorityName %>/>
                   <versionNumber value="2"/>
               </ClinicalDocument>

        Return rdoc
    End Function

    ''' <summary>
    ''' Builds the recordTarget element for the patient from the given strings, inserted unchanged
    ''' except for the gender display name.
    ''' </summary>
    Private Function FSE_cda_recordTarget(ByVal PatientId As String,
                                          ByVal PatientBirthDate As String,
                                          ByVal PatientFamilyName As String,
                                          ByVal PatientGivenName As String,
                                          ByVal PatientGender As String) As XElement

        Dim rdoc As XElement
        rdoc = <recordTarget>
                   <patientRole classCode="PAT">
                       <id root="2.16.840.1.113883.2.9.4.3.2" extension=<%= PatientId %>
                           assigningAuthorityName="Ministero Economia e Finanze"/>
                       <patient>
                           <name>
                               <family><%= PatientFamilyName %></family>
                               <given><%= PatientGivenName %></given>
                           </name>
                           <administrativeGenderCode code=<%= PatientGender %> codeSystem="2.16.840.1.113883.5.1"
                                                     codeSystemName="HL7 AdministrativeGender"
                                                     displayName=<%= If(PatientGender = "M", "Maschio", "Femmina") %>/>
                           <birthTime value=<%= PatientBirthDate %>/>
                       </patient>
                   </patientRole>
               </recordTarget>
        Return rdoc
    End Function

#End Region

End Class
