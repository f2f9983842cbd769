Option Strict On
Option Explicit On


Namespace ZennoLio
    
    ''' <summary>
    ''' Request message for the photo upload operation. Its three body members are wrapped in a
    ''' single element and written in the Order values given below.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.ServiceModel.MessageContractAttribute(WrapperName:="QUAVOTIXUpdateSqlToWebPhoto", WrapperNamespace:="http://ChainQUAVOTIX.org/", IsWrapped:=true),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUAVOTIXUpdateSqlToWebPhotoRequest
        
        ''' <summary>
        ''' Order 0 places the auth ID first in the wrapped body, ahead of the SQL text and the byte
        ''' buffer.
        ''' </summary>
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainQUAVOTIX.org/", Order:=0)>  _
         Public p_strAuthID As String
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainQUAVOTIX.org/", Order:=1)>  _
         Public p_strSql As String
        
        ''' <summary>
        ''' DataType base64Binary makes XML serialization write the byte array as base64 text rather
        ''' than as individual elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary"),  _
         System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainQUAVOTIX.org/", Order:=2)>  _
         Public p_bytBuf() As Byte
        
        ''' <summary>
        ''' Used by the unwrapped QUAVOTIXUpdateSqlToWebPhoto overload, which then assigns the three
        ''' fields one by one.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' Sets all three body members in one step, in the same order as their Order values.
        ''' </summary>
        Public Sub New(ByVal p_strAuthID As String, ByVal p_strSql As String, ByVal p_bytBuf() As Byte)
            MyBase.New
            Me.p_strAuthID = p_strAuthID
            Me.p_strSql = p_strSql
            Me.p_bytBuf = p_bytBuf
        End Sub
    End Class
    
    ''' <summary>
    ''' Response message whose single Boolean body member is the value the unwrapped
    ''' QUAVOTIXUpdateSqlToWebPhoto overload hands back to its caller.
    ''' </summary>
    <System.ServiceModel.MessageContractAttribute(WrapperName:="QUAVOTIXUpdateSqlToWebPhotoResponse", WrapperNamespace:="http://ChainQUAVOTIX.org/", IsWrapped:=true),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class QUAVOTIXUpdateSqlToWebPhotoResponse
        
        <System.ServiceModel.MessageBodyMemberAttribute(Namespace:="http://ChainQUAVOTIX.org/", Order:=0)>  _
         Public QUAVOTIXUpdateSqlToWebPhotoResult As Boolean
        
        Public Sub New()
            MyBase.New
        End Sub
        
        Public Sub New(ByVal QUAVOTIXUpdateSqlToWebPhotoResult As Boolean)
            MyBase.New
            Me.QUAVOTIXUpdateSqlToWebPhotoResult = QUAVOTIXUpdateSqlToWebPhotoResult
        End Sub
    End Class
    
    ''' <summary>
    ''' Typed client for the service contract. Each contract method forwards its arguments unchanged
    ''' to the channel that ClientBase builds from the chosen endpoint or binding. Every call is
    ''' therefore a synchronous round trip, and communication failures reach the caller as
    ''' exceptions.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "3.0.0.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class ZennoLioSoapClient
        Inherits System.ServiceModel.ClientBase(Of VipApp.ZennoLio.ZennoLioSoap)
        Implements VipApp.ZennoLio.ZennoLioSoap
        
        ''' <summary>
        ''' Takes the endpoint settings for this contract from the application configuration.
        ''' </summary>
        Public Sub New()
            MyBase.New
        End Sub
        
        ''' <summary>
        ''' The name selects one configured endpoint. The overloads below can also replace its
        ''' address.
        ''' </summary>
        Public Sub New(ByVal endpointConfigurationName As String)
            MyBase.New(endpointConfigurationName)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(endpointConfigurationName, remoteAddress)
        End Sub
        
        ''' <summary>
        ''' Builds the client entirely in code, with no configuration file lookup.
        ''' </summary>
        Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
            MyBase.New(binding, remoteAddress)
        End Sub
        
        Public Function QUAVOTIXGetLeaveCount() As Boolean Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXGetLeaveCount
            Return MyBase.Channel.QUAVOTIXGetLeaveCount
        End Function
        
        Public Function QUAVOTIXConnect() As String Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXConnect
            Return MyBase.Channel.QUAVOTIXConnect
        End Function
        
        ''' <summary>
        ''' Sends the auth ID and SQL text and returns the DataSet produced by the service.
        ''' </summary>
        Public Function QUAVOTIXGetDateFromWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As System.Data.DataSet Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXGetDateFromWeb
            Return MyBase.Channel.QUAVOTIXGetDateFromWeb(p_strAuthID, p_strSql)
        End Function
        
        ''' <summary>
        ''' Sends SQL text with the auth ID. The Boolean comes straight from the service reply.
        ''' </summary>
        Public Function QUAVOTIXUpdateSqlToWeb(ByVal p_strAuthID As String, ByVal p_strSql As String) As Boolean Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXUpdateSqlToWeb
            Return MyBase.Channel.QUAVOTIXUpdateSqlToWeb(p_strAuthID, p_strSql)
        End Function
        
        ''' <summary>
        ''' Forwards the auth ID, chain number and p_strTemp in that order. The Boolean result is
        ''' taken from the reply.
        ''' </summary>
        Public Function QUAVOTIXUpdateRoomStateToWeb(ByVal p_strAuthID As String, ByVal p_strChainNo As String, ByVal p_strTemp As String) As Boolean Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXUpdateRoomStateToWeb
            Return MyBase.Channel.QUAVOTIXUpdateRoomStateToWeb(p_strAuthID, p_strChainNo, p_strTemp)
        End Function
        
        ''' <summary>
        ''' Message-contract form, marked Advanced so editors tend to hide it. Most callers use the
        ''' overload that takes plain arguments.
        ''' </summary>
        <System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)>  _
        Public Function QUAVOTIXUpdateSqlToWebPhoto(ByVal request As VipApp.ZennoLio.QUAVOTIXUpdateSqlToWebPhotoRequest) As VipApp.ZennoLio.QUAVOTIXUpdateSqlToWebPhotoResponse Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXUpdateSqlToWebPhoto
            Return MyBase.Channel.QUAVOTIXUpdateSqlToWebPhoto(request)
        End Function
        
        ''' <summary>
        ''' Packs the three arguments into a request object, sends it through the message-contract
        ''' form, and unwraps the Boolean result.
        ''' </summary>
        Public Function QUAVOTIXUpdateSqlToWebPhoto(ByVal p_strAuthID As String, ByVal p_strSql As String, ByVal p_bytBuf() As Byte) As Boolean
            Dim inValue As VipApp.ZennoLio.QUAVOTIXUpdateSqlToWebPhotoRequest = New VipApp.ZennoLio.QUAVOTIXUpdateSqlToWebPhotoRequest
            inValue.p_strAuthID = p_strAuthID
            inValue.p_strSql = p_strSql
            inValue.p_bytBuf = p_bytBuf
            ' Casting Me to the interface selects the overload that takes the request object, not
            ' this one.
            Dim retVal As VipApp.ZennoLio.QUAVOTIXUpdateSqlToWebPhotoResponse = CType(Me,VipApp.ZennoLio.ZennoLioSoap).QUAVOTIXUpdateSqlToWebPhoto(inValue)
            Return retVal.QUAVOTIXUpdateSqlToWebPhotoResult
        End Function
        
        ''' <summary>
        ''' Passes the VIP number and password and returns the service's string unchanged.
        ''' </summary>
        Public Function QUAVOTIXGetVIPItemFromWeb(ByVal p_strVIPNo As String, ByVal p_strVIPPswd As String) As String Implements VipApp.ZennoLio.ZennoLioSoap.QUAVOTIXGetVIPItemFromWeb
            Return MyBase.Channel.QUAVOTIXGetVIPItemFromWeb(p_strVIPNo, p_strVIPPswd)
        End Function
    End Class
End Namespace
