' Stand-in for AppConfigLib.dll, the maker's settings library that the login dialog's 参数设置
' button (frmLoad) loads by reflection and calls as AppConfig.ShowConfig(file, mode). The library
' can't be had, so this one shows the program's connection settings - the appSettings of its
' .config file and, in mode 2 (the program's), the address of the web service it calls - lets
' them be edited and saves them to the file.
Imports System.Windows.Forms
Imports System.Xml

Namespace Global.AppConfigLib

    Public Class AppConfig

        ''' <summary>
        ''' Shows the settings of p_strFile ("" = the calling program's own .config); True only when
        ''' they were saved.
        ''' </summary>
        Public Function ShowConfig(ByVal p_strFile As String, ByVal p_intMode As Integer) As Boolean
            Dim strFile As String = p_strFile
            If strFile = "" Then strFile = AppDomain.CurrentDomain.SetupInformation.ConfigurationFile
            Dim doc As New XmlDocument
            doc.Load(strFile)
            Dim lstNodes As New List(Of XmlElement)
            Dim lstAttr As New List(Of String)
            For Each elem As XmlElement In doc.SelectNodes("/configuration/appSettings/add")
                lstNodes.Add(elem)
                lstAttr.Add("value")
            Next
            Dim endpoint As XmlElement = CType(doc.SelectSingleNode("/configuration/system.serviceModel/client/endpoint"), XmlElement)
            If p_intMode = 2 And endpoint IsNot Nothing Then
                lstNodes.Add(endpoint)
                lstAttr.Add("address")
            End If

            Using frm As New frmAppConfig
                For i As Integer = 0 To lstNodes.Count - 1
                    frm.Grid.Rows.Add(If(lstAttr(i) = "value", lstNodes(i).GetAttribute("key"), "服务地址"), lstNodes(i).GetAttribute(lstAttr(i)))
                Next
                If frm.ShowDialog() <> DialogResult.OK Then Return False
                For i As Integer = 0 To lstNodes.Count - 1
                    lstNodes(i).SetAttribute(lstAttr(i), CStr(If(frm.Grid.Rows(i).Cells(1).Value, "")))
                Next
            End Using
            doc.Save(strFile)
            Return True
        End Function
    End Class

    ''' <summary>The dialog: one row per setting, its value editable; 保存 F1, 取消 ESC.</summary>
    Public Class frmAppConfig
        Inherits Form
        Public ReadOnly Grid As New DataGridView
        Public ReadOnly ButtonSave As New Button
        Public ReadOnly ButtonCancel As New Button

        Public Sub New()
            Text = "参数设置"
            ClientSize = New Drawing.Size(520, 420)
            StartPosition = FormStartPosition.CenterScreen
            FormBorderStyle = FormBorderStyle.FixedDialog
            MaximizeBox = False
            MinimizeBox = False
            KeyPreview = True
            Grid.SetBounds(8, 8, 504, 362)
            Grid.AllowUserToAddRows = False
            Grid.AllowUserToDeleteRows = False
            Grid.RowHeadersVisible = False
            Grid.Columns.Add("Key", "参数")
            Grid.Columns.Add("Value", "值")
            Grid.Columns(0).ReadOnly = True
            Grid.Columns(0).Width = 180
            Grid.Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            ButtonSave.SetBounds(356, 380, 75, 29)
            ButtonSave.Text = "保存 F1"
            ButtonCancel.SetBounds(437, 380, 75, 29)
            ButtonCancel.Text = "取消 ESC"
            AddHandler ButtonSave.Click, Sub() Save()
            AddHandler ButtonCancel.Click, Sub() Close()
            AddHandler KeyDown, Sub(sender As Object, e As KeyEventArgs)
                                    If e.KeyCode = Keys.F1 Then Save()
                                    If e.KeyCode = Keys.Escape Then Close()
                                End Sub
            Controls.AddRange(New Control() {Grid, ButtonSave, ButtonCancel})
        End Sub

        Private Sub Save()
            Grid.EndEdit()
            DialogResult = DialogResult.OK
        End Sub
    End Class

End Namespace
