' Reads and edits an XML configuration file whose path is held in docName. Each get, set and
' remove method reloads the file through loadConfigDoc and finds a section: appSettings for
' key/value entries, or client for attributes of an endpoint element. The setters and
' RemoveElement then write the whole document back through saveConfigDoc. ConfigModule wraps one
' shared Config instance and sets its docName from a trimmed path before each call, and its
' p_blnWeb flag chooses the appSettings or client path. FindConfigFileName only checks that a file
' loads as XML.
Imports System.Xml
Imports System.Configuration

''' <summary>
''' Class Config inherits from AppSettingsReader
''' </summary>
''' <remarks></remarks>
Public Class Config
        Inherits AppSettingsReader

            ''' The name of the configuration file
            Public docName As String = String.Empty

            ''' The XmlNode document to be loaded
            Private node As XmlNode = Nothing

            ''' Type of the configuration file to be read
            Private _configType As ConfigFileType = ConfigFileType.AppConfig
            ''' Getter/setter for _configType
            Public Property ConfigType() As ConfigFileType
                Get
                    Return Me._configType
                End Get
                Set(ByVal Value As ConfigFileType)
                    Me._configType = Value
                End Set
            End Property

            ''' Function for getting the current settings value for a Key
            Public Function GetConfigValueWeb(ByVal Key As String) As Object
                ' A fresh document is loaded on every call, so the value read reflects the file as
                ' it is now. A missing or unparsable file throws straight to the caller because
                ' the load sits outside the Try.
                Dim doc As New XmlDocument
                loadConfigDoc(doc)
                node = doc.SelectSingleNode("//client")
                ' This exception is raised before the Try, so the caller receives it rather than a
                ' Nothing result.
                If node Is Nothing Then
                    Throw New InvalidOperationException("client section not found")
                End If

                Try
                    ' The path starts with //, so although it is called on node it returns the
                    ' first endpoint anywhere in the document.
                    Dim elem As XmlElement = CType(node.SelectSingleNode("//endpoint"), XmlElement)
                    If Not elem Is Nothing Then
                        ' Here Key names an attribute of the endpoint. A missing attribute gives
                        ' an empty string, while a missing endpoint gives Nothing.
                        Dim result As Object = elem.GetAttribute(Key)

                        Return result
                    End If
                    Return Nothing
                Catch
                    Return Nothing
                End Try
            End Function

            ''' Boolean function for setting settings values to the App.config file
            Public Function SetConfigValueWeb(ByVal Key As String, ByVal value As String) As Boolean
                Dim doc As New XmlDocument
                loadConfigDoc(doc)
                node = doc.SelectSingleNode("//client")

                If node Is Nothing Then
                    Throw New InvalidOperationException("client section not found")
                End If

                Try
                    Dim elem As XmlElement = CType(node.SelectSingleNode("//endpoint"), XmlElement)
                    If Not elem Is Nothing Then
                        ' Adds the attribute named Key, or overwrites it if it already exists.
                        elem.SetAttribute(Key, value)
                    Else
                        ' With no endpoint, an add element carrying the attribute is appended to
                        ' the client section. For example, setting "address" to "x" appends an add
                        ' element with address="x".
                        Dim newElem As XmlElement = doc.CreateElement("add")
                        newElem.SetAttribute(Key, value)
                        node.AppendChild(newElem)
                    End If
                    ' Pending window messages are processed before the file is rewritten.
                    Application.DoEvents()
                    ' A write failure is rethrown by saveConfigDoc and caught below, so the method
                    ' returns False.
                    saveConfigDoc(doc, docName)
                    Return True
                Catch
                    Return False
                End Try
            End Function

            ''' Function for getting the current settings value for a Key
            Public Function GetConfigValue(ByVal Key As String) As Object
                Dim doc As New XmlDocument
                loadConfigDoc(doc)
                node = doc.SelectSingleNode("//appSettings")
                If node Is Nothing Then
                    Throw New InvalidOperationException("appSettings section not found")
                End If

                Try
                    ' For example, Key "Port" builds //add[@key='Port'], and the first match in
                    ' the whole document is taken. A key containing an apostrophe makes the
                    ' expression invalid, so the Catch returns Nothing.
                    Dim elem As XmlElement = CType(node.SelectSingleNode("//add[@key='" + Key + "']"), XmlElement)
                    If Not elem Is Nothing Then
                        ' The value attribute comes back as a string boxed in Object. An add entry
                        ' without a value attribute yields an empty string.
                        Dim result As Object = elem.GetAttribute("value")

                        Return result
                    End If
                    Return Nothing
                Catch
                    Return Nothing
                End Try
            End Function

            ''' Boolean function for setting settings values to the App.config file
            Public Function SetConfigValue(ByVal Key As String, ByVal value As String) As Boolean
                Dim doc As New XmlDocument
                loadConfigDoc(doc)
                node = doc.SelectSingleNode("//appSettings")

                If node Is Nothing Then
                    Throw New InvalidOperationException("appSettings section not found")
                End If

                Try
                    Dim elem As XmlElement = CType(node.SelectSingleNode("//add[@key='" + Key + "']"), XmlElement)
                    If Not elem Is Nothing Then
                        ' An existing entry is updated in place and keeps its position in the
                        ' file.
                        elem.SetAttribute("value", value)
                    Else
                        ' A new key gets a fresh add element with key and value attributes,
                        ' appended at the end of appSettings.
                        Dim newElem As XmlElement = doc.CreateElement("add")
                        newElem.SetAttribute("key", Key)
                        newElem.SetAttribute("value", value)
                        node.AppendChild(newElem)
                    End If
                    Application.DoEvents()
                    saveConfigDoc(doc, docName)
                    Return True
                Catch
                    Return False
                End Try
            End Function

            ''' Function for saving changes in the App.config file
            Private Sub saveConfigDoc(ByVal cfgDoc As XmlDocument, ByVal cfgDocPath As String)

                Try
                    ' Passing Nothing for the encoding writes UTF-8. The target file is
                    ' overwritten, and Indented reformats its whole layout.
                    Using w As XmlTextWriter = New XmlTextWriter(cfgDocPath, Nothing)
                    w.Formatting = Formatting.Indented
                    cfgDoc.WriteTo(w)
                    w.Flush()
                    w.Close()
                    End Using
                Catch
                    ' Rethrowing hands the failure to the public setter's Catch, which turns it
                    ' into False.
                    Throw
                End Try
            End Sub

            ''' Boolean function for removing a specific app settings value from the App.config file
            Public Function RemoveElement(ByVal elementKey As String) As Boolean
                Try
                    Dim doc As New XmlDocument
                    loadConfigDoc(doc)
                    node = doc.SelectSingleNode("//appSettings")

                    ' Unlike the getters, this check is inside the Try, so a missing section also
                    ' ends as False.
                    If node Is Nothing Then
                        Throw New InvalidOperationException("appSettings section not found")
                    End If
                    ' If no entry has the key, SelectSingleNode gives Nothing and RemoveChild
                    ' throws. The method then returns False and the file is not written. Only the
                    ' first matching entry is removed.
                    node.RemoveChild(node.SelectSingleNode("//add[@key='" + elementKey + "']"))
                    saveConfigDoc(doc, docName)
                    Return True
                Catch
                    Return False
                End Try
            End Function

            ''' Function for loading the configuration file
            Private Function loadConfigDoc(ByVal cfgDoc As XmlDocument) As XmlDocument
                ' Clearing the resolver stops Load from fetching external resources such as DTDs
                ' or entities.
                cfgDoc.XmlResolver = Nothing
                cfgDoc.Load(docName)

                Return cfgDoc
            End Function

            Public Function FindConfigFileName(ByVal p_strFile As String) As Boolean
                ' Any failure while loading jumps to errhand and returns False. Success returns
                ' True before the label is reached.
                On Error GoTo errhand
                Dim l_blnRet As Boolean = False
                Dim xmldoc As New Xml.XmlDocument

                xmldoc.XmlResolver = Nothing
                xmldoc.Load(p_strFile)
                xmldoc = Nothing

                Return True
errhand:
                Call Err.Clear()
                Return l_blnRet
            End Function
        End Class

  Module ConfigModule
  ''' <summary>
  ''' Each wrapper below overwrites this instance's docName before delegating, so the path passed to
  ''' the latest call governs.
  ''' </summary>
  Private Config As New Config
  Public Function GetConfigValue(ByVal p_strFile As String, ByVal Key As String, ByVal p_blnWeb As Boolean) As Object
  Config.docName = Trim(p_strFile)
  ' False selects appSettings key/value entries, and True selects endpoint attributes under
  ' client.
  If p_blnWeb = False Then
      Return Config.GetConfigValue(Key)
  Else
      Return Config.GetConfigValueWeb(Key)
  End If
  End Function
  Public Function SetConfigValue(ByVal p_strFile As String, ByVal key As String, ByVal Value As String, ByVal p_blnWeb As Boolean) As Boolean
  Config.docName = Trim(p_strFile)
  If p_blnWeb = False Then
  Return Config.SetConfigValue(key, Value)
Else
Return Config.SetConfigValueWeb(key, Value)
End If
End Function
  Public Function RemoveElement(ByVal p_strFile As String, ByVal Key As String) As Boolean
  Config.docName = Trim(p_strFile)
  Return Config.RemoveElement(Key)
  End Function
  Public Function FindConfigFile(ByVal p_strFile As String) As Boolean

  Dim l_blnRet As Boolean

  ' This uses p_strFile directly and leaves docName unchanged.
  l_blnRet = Config.FindConfigFileName(p_strFile)

  Return l_blnRet
  End Function

  End Module
