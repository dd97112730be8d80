''' <summary>
''' Plain data holder for one exam entry, with public fields only and no constructor or logic, so
''' every field starts as Nothing and callers fill it directly. The fields are grouped by prefix
''' into section, sub-section, observation, media, reference range, specimen and antibiotic values.
''' </summary>
Public Class cdaEsame
    Public sectionCode As String
    Public sectionCodeReg As String
    Public sectionCodeNaz As String
    Public sectionCodeLoinc As String
    Public sectionCodeName As String
    Public sectionCodeDisplay As String
    Public sectionCodeDisplayLoinc As String
    ''' <summary>
    ''' Declared without a type, so it is Object and can hold any value, unlike the String fields
    ''' around it.
    ''' </summary>
    Public narrativeTableRow
    Public observationValueType As String
    Public subSectionCode As String
    Public subSectionCodeDisplay As String
    Public subSectionTitle As String
    Public textComment As String
    Public textCommentMult As String
    Public Method As String
    Public observationCode As String
    Public observationCodeDisplay As String
    Public observationCodeName As String
    Public observationCodeLoinc As String
    Public StatusCode As String
    Public observationEffectiveTime As String
    Public observationValue As String
    Public observationValueUnit As String
    Public renderMultimedia As String
    Public observationMedia As String
    Public observationMediaType As String
    Public observationMediaReference As String
    Public observationMediaID As String

    Public referenceRangeLowValue As String
    Public referenceRangeHighValue As String
    Public interpretationCodeCode As String
    Public txtCeppo As String
    Public SpecimenCode As String
    Public SpecimenCodeDisplay As String
    Public microNote As String
    Public antibioticCode As String
    Public antibioticCodeDisplay As String
    Public RSIResult As String
    Public MICValue As String
    Public antibioticNote As String
End Class
