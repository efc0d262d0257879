''' <summary>
''' Saves the application's user settings to an XML file in the current user's application-data
''' folder and loads them back. ExportMySettings goes through My.Settings.Properties, skipping the
''' connection string. For each setting it writes an element named after the setting, with Type and
''' Value attributes. For any setting whose name contains "Password", the value is stored as Base64
''' of its UTF-8 bytes. ImportMySettings reads the file element by element, converts each Value
''' according to its Type, Base64-decodes the two SMTP password entries, assigns the results into
''' My.Settings and saves. Both methods build the same path and rely on the same element and
''' attribute layout, so a change to one must be matched in the other.
''' </summary>
Public Class Settings
    Public Sub ExportMySettings()
        Dim settingsFile As String
        Dim sXMLfile As Xml.XmlTextWriter

        Try
            ' The file name is fixed under the per-user application data folder, and
            ' ImportMySettings builds the identical path.
            settingsFile = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\settings.xml"


            If Not (IO.Directory.Exists(IO.Path.GetDirectoryName(settingsFile))) Then
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(settingsFile))
            End If

            ' Deleting any earlier export means the writer starts from an empty file.
            If (IO.File.Exists(settingsFile)) Then
                IO.File.Delete(settingsFile)
            End If

            If (settingsFile <> Nothing) Then
                ' Passing Nothing as the encoding makes XmlTextWriter write UTF-8.
                sXMLfile = New Xml.XmlTextWriter(settingsFile, Nothing)
                With sXMLfile
                    .WriteStartDocument()

                    .WriteComment("AldeRia Mailer Settings Export")
                    ' The Date is implicitly converted to text. Import never reads comments
                    ' because it acts only on Element nodes.
                    .WriteComment(DateTime.Now)

                    .WriteStartElement("Settings")

                    ' Each setting becomes an element named after it, so every setting name must
                    ' be a valid XML name. Elements appear in the order the properties are
                    ' enumerated.
                    For Each setting As Configuration.SettingsProperty In My.Settings.Properties
                        If setting.Name <> "dataConnectionString" Then 'don't save any connection strings
                            .WriteStartElement(setting.Name)
                            ' The name match is case-sensitive. For example, a value "abc" becomes
                            ' UTF-8 bytes 61 62 63, which is stored as "YWJj".
                            If (setting.Name.Contains("Password")) Then
                                .WriteAttributeString("Type", setting.PropertyType.ToString)
                                Dim pw As String = CStr(My.Settings(setting.Name))
                                Dim b() As Byte
                                b = System.Text.Encoding.UTF8.GetBytes(pw)
                                pw = Convert.ToBase64String(b)
                                .WriteAttributeString("Value", pw)
                            Else
                                .WriteAttributeString("Type", setting.PropertyType.ToString)
                                .WriteAttributeString("Value", CStr(My.Settings(setting.Name)))
                            End If
                            ' Each setting element is empty and carries its data only in its two
                            ' attributes.
                            .WriteEndElement()
                        End If
                    Next
                    .WriteEndElement()

                    .WriteEndDocument()

                    ' The Finally block calls Close again, which covers the case where an
                    ' exception skips this line.
                    .Close()
                End With
            End If
        Catch ex As Exception
            ' Any failure, including failures creating the folder or file, is shown as the full
            ' exception text and is not rethrown.
            MsgBox(ex.ToString)
        Finally
            If sXMLfile IsNot Nothing Then sXMLfile.Close()
        End Try
    End Sub
    Public Sub ImportMySettings()
        Dim sXMLfile As Xml.XmlTextReader
        Try
            Dim settingsFile As String
            settingsFile = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData + "\settings.xml"

            If Not (IO.Directory.Exists(IO.Path.GetDirectoryName(settingsFile))) Then
                IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(settingsFile))
            End If
            ' The import goes ahead only when the file exists. Otherwise nothing in My.Settings
            ' changes and Save is not called.
            If (settingsFile <> Nothing And IO.File.Exists(settingsFile)) Then
                Dim fileInfo As IO.FileInfo
                fileInfo = New IO.FileInfo(settingsFile)
                ' A zero-length file is skipped rather than handed to the reader, which would fail
                ' on it.
                If (fileInfo.Length > 0) Then
                    sXMLfile = New Xml.XmlTextReader(settingsFile)
                    ' With no resolver, the reader does not fetch external DTDs or entities that
                    ' the file refers to.
                    sXMLfile.XmlResolver = Nothing

                    Dim settingName As String
                    Dim settingValue As Object
                    Dim settingType As String
                    With sXMLfile
                        ' Read visits every node, but only elements are handled, so comments, the
                        ' declaration and whitespace pass through.
                        Do While (sXMLfile.Read())
                            If sXMLfile.NodeType = Xml.XmlNodeType.Element Then


                                settingName = .Name
                                Select Case settingName
                                    ' The root element has no attributes and maps to no setting.
                                    Case "Settings"
                                        'do nothing
                                    Case "SMTPPassword", "SMTPPasswordAP"
                                        ' Both variables are reset for each element, so a missing
                                        ' attribute gives Nothing instead of the previous
                                        ' setting's value.
                                        settingType = Nothing
                                        settingValue = Nothing
                                        ' The loop collects the attributes regardless of their
                                        ' order. The next Read continues from the element past its
                                        ' attributes.
                                        While (.MoveToNextAttribute())
                                            If (.Name = "Type") Then settingType = .Value
                                            If (.Name = "Value") Then settingValue = .Value
                                        End While
                                        Select Case settingType
                                            Case "System.String"
                                                ' A string value spelled exactly "True" or "False"
                                                ' is turned into a Boolean before the setting is
                                                ' assigned.
                                                If Not (settingValue = "True" Or settingValue = "False") Then
                                                    settingValue = CStr(settingValue)
                                                Else
                                                    settingValue = CBool(settingValue)
                                                End If

                                                Try 'load password based on type
                                                    Dim unencoded As String
                                                    Dim unencodedBytes() As Byte
                                                    ' For example, "YWJj" decodes to "abc". If the text
                                                    ' is not valid Base64, the exception is swallowed
                                                    ' and the value stays as it was read.
                                                    unencodedBytes = Convert.FromBase64String(settingValue)
                                                    unencoded = System.Text.Encoding.UTF8.GetString(unencodedBytes)
                                                    settingValue = unencoded
                                                Catch ex As Exception
                                                End Try

                                            Case "System.Boolean"
                                                Try
                                                    settingValue = CBool(settingValue)
                                                Catch ex As Exception
                                                End Try
                                            ' A failed conversion is swallowed and leaves the
                                            ' value as text, so the assignment below may then fail
                                            ' instead.
                                            Case "System.Int32"
                                                Try
                                                    settingValue = CInt(settingValue)
                                                Catch ex As Exception
                                                End Try
                                            Case "System.Double"
                                                Try
                                                    settingValue = CDbl(settingValue)
                                                Catch ex As Exception
                                                End Try
                                        End Select

                                        ' ShowDscRates and NoChargeCOD are written on export but
                                        ' are never restored from the file.
                                        If Not (settingName = "ShowDscRates" Or settingName = "NoChargeCOD") Then
                                            Try
                                                ' An unknown setting name or a value of the wrong
                                                ' type throws here. Swallowing it lets the rest of
                                                ' the file still load.
                                                My.Settings(settingName) = settingValue
                                            Catch ex As Exception
                                            End Try
                                        End If

                                    Case Else
                                        ' Other settings take the same path as the password
                                        ' branch, but without the Base64 decoding.
                                        settingType = Nothing
                                        settingValue = Nothing
                                        While (.MoveToNextAttribute())
                                            If (.Name = "Type") Then settingType = .Value
                                            If (.Name = "Value") Then settingValue = .Value
                                        End While


                                        ' A Type other than these four leaves the value as the
                                        ' attribute's string.
                                        Select Case settingType
                                            Case "System.String"
                                                If Not (settingValue = "True" Or settingValue = "False") Then
                                                    settingValue = CStr(settingValue)
                                                Else
                                                    settingValue = CBool(settingValue)
                                                End If

                                            Case "System.Boolean"
                                                Try
                                                    settingValue = CBool(settingValue)
                                                Catch ex As Exception
                                                End Try
                                            Case "System.Int32"
                                                Try
                                                    settingValue = CInt(settingValue)
                                                Catch ex As Exception
                                                End Try
                                            Case "System.Double"
                                                Try
                                                    settingValue = CDbl(settingValue)
                                                Catch ex As Exception
                                                End Try
                                        End Select

                                        ' This is the same exclusion as in the password branch, so
                                        ' these two settings are skipped whatever their element.
                                        If Not (settingName = "ShowDscRates" Or settingName = "NoChargeCOD") Then
                                            Try
                                                My.Settings(settingName) = settingValue
                                            Catch ex As Exception
                                            End Try
                                        End If
                                End Select
                            End If
                        Loop

                        sXMLfile.Close()

                    End With
                    ' The values are persisted only after the whole file has been read. An
                    ' exception before this point skips Save, leaving any assignments made so far
                    ' unsaved.
                    My.Settings.Save()
                End If
            End If
        Catch ex As Exception
            ' Errors are reported the same way as on export, and any settings assigned before the
            ' failure stay in memory.
            MsgBox(ex.ToString)
        Finally
            ' This closes the reader when an exception interrupts the loop before the explicit
            ' Close.
            If sXMLfile IsNot Nothing Then sXMLfile.Close()
        End Try

    End Sub
End Class
