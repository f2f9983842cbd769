Imports System.ServiceModel
Imports System.CodeDom.Compiler

Namespace ZennoLio
''' <summary>
''' Contract for the SOAP service: ConfigurationName is the name that a client endpoint's contract
''' setting must use, and the namespace prefixes each operation's Action.
''' </summary>
<GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0")> _
<ServiceContractAttribute([Namespace]:="http://hotelsync.example/", ConfigurationName:="ZennoLio.ZennoLioSoap")> _
Public Interface ZennoLioSoap

    ''' <summary>
    ''' ReplyAction "*" lets the client accept a reply with any action, and XmlSerializerFormat
    ''' makes the operation serialize with XmlSerializer.
    ''' </summary>
    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXGetLeaveCount", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXGetLeaveCount() As Boolean

    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXConnect", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXConnect() As String

    ''' <summary>
    ''' Sends an auth ID and an SQL text, and the reply is deserialized into a DataSet.
    ''' </summary>
    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXGetDateFromWeb", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXGetDateFromWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As System.Data.DataSet

    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXUpdateSqlToWeb", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXUpdateSqlToWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As Boolean

    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXUpdateRoomStateToWeb", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXUpdateRoomStateToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_strTemp As String) As Boolean

    ''' <summary>
    ''' Unlike the other operations, the arguments and result travel wrapped in request and response
    ''' objects rather than as plain parameters.
    ''' </summary>
    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXUpdateSqlToWebPhoto", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXUpdateSqlToWebPhoto(ByVal request As QUAVOTIXUpdateSqlToWebPhotoRequest) As QUAVOTIXUpdateSqlToWebPhotoResponse

    ''' <summary>
    ''' Takes a VIP number and password and returns a plain string.
    ''' </summary>
    <OperationContractAttribute(Action:="http://hotelsync.example/QUAVOTIXGetVIPItemFromWeb", ReplyAction:="*")> _
    <XmlSerializerFormatAttribute()> _
    Function QUAVOTIXGetVIPItemFromWeb(ByVal p_strVIPNo As String, ByVal p_strVIPPswd As String) As String

End Interface

End Namespace
