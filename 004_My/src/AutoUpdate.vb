Imports System
Imports System.IO
Imports System.Net
Imports System.Xml
Imports System.Text
Imports System.Collections.Generic
Imports System.Reflection
Imports System.Configuration
Imports SyreRa.Common
Imports Microsoft.Win32
Imports System.Xml.XPath
Imports System.Runtime.InteropServices



#Region "AutoUpdate Error Handling"
Public Class AutoUpdate

    ' Create instance of the AutoUpdateUI class
    Private Shared _ProgressUI As New AutoUpdateUI
    Private Shared _Log As log4net.ILog = SyreRa.Common.log4net.GetLogger(GetType(AutoUpdate))

    ' Resource object for holding the url and file name
    <Serializable()> _
    Private Class Resource
        Public Name As String
        Public Url As String
        Public LocalPath As String
        Public IsFolder As Boolean
        Public LastModified As DateTime
        Public AddedAtRuntime As Boolean
    End Class

    ' Download remote files to this path
    Private Shared localFolder As String

    ' SortedList to hold filenames and paths for
    ' remote files to download.
    Private Shared needsupdate As SortedList

    ' Initialize autoUpdate variables to state values
    Private Shared remoteFolder As String = String.Empty
    Private Shared userName As String = String.Empty
    Private Shared password As String = String.Empty
    Private Shared updateFrequency As Integer = -1
    Private Shared lastUpdate As DateTime = DateTime.MaxValue
    Private Shared attemptUpdate As Boolean = False


    ' Query the AppDomain.CurrentDomain.AppSetup to determine where
    ' the application was executed from.  The application may have
    ' been run from a mapped drive, a UNC path, or local drive.
    '
    ' Also, if an automatic update is requested, the BaseDirectory
    ' will reflect the location of the physical files on the server.

    ' Directory of current executable assembly (from app setup)
    Private Shared baseDirectory As String = AppDomain.CurrentDomain.BaseDirectory

    ' Holds names of files used by application
    Private Shared filesInUse As New SortedList

    <STAThread()> _
    Public Shared Sub Main()

        Try
            Application.EnableVisualStyles()
        Catch
            ' do nothing.
        End Try
        ' check if this is a request to download
        ' files to local directory
        If baseDirectory.StartsWith("http") Then

            Try

                ' Set the remote folder path which is BaseDirectory
                remoteFolder = baseDirectory

                ' Prompt user with file browse dialog for download location
                localFolder = BrowseLocalFolder()

                ' If the user presses cancel, exit the program
                If (localFolder Is Nothing) OrElse (localFolder.Length = 0) Then
                    ' user cancel
                    Exit Sub
                End If

                ' Get remote files that differ from local files
                needsupdate = CompareContents(remoteFolder, localFolder)

                ' remove existing files and download the remote files
                UpdateFiles(needsupdate, remoteFolder, filesInUse)

                ' update configuration with last update time and folder information
                SetConfigurationSettings(localFolder, remoteFolder, updateFrequency, DateTime.Now)

                ' inform user that download is complete
                Message.Show(String.Format(My.Resources.AutoUpdate_Download_Complete, Environment.NewLine, localFolder, GetExecutableName), Message.Type.Anticipated, "Download Complete", MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)

            Catch ex As Exception
                ' display exception message
                Message.Show(ex, My.Resources.AutoUpdate_Error_Caption)
            End Try
            Exit Sub
        End If


        GetConfigurationSettings(remoteFolder, userName, password, updateFrequency, lastUpdate)


        attemptUpdate = (Not remoteFolder Is Nothing AndAlso remoteFolder.Length > 0)
        attemptUpdate = (attemptUpdate AndAlso updateFrequency >= 0)
        If attemptUpdate Then
            Dim currentDateTime As DateTime = DateTime.Now
            Dim elapsed As TimeSpan = currentDateTime.Subtract(lastUpdate)
            If elapsed.Days >= updateFrequency Then
                attemptUpdate = True
            Else
                attemptUpdate = False
            End If

        End If

        If attemptUpdate Then

            Try
                needsupdate = CompareContents(remoteFolder, baseDirectory)

                If needsupdate.Count > 0 Then

                    ' set properties of UI
                    _ProgressUI.FilesNeedsUpdate = needsupdate
                    ' set UpdateNow() to handle updateNow event
                    AddHandler _ProgressUI.updateNow, AddressOf UpdateNow
                    ' set UpdateLater() to handle updateLater event
                    AddHandler _ProgressUI.updateLater, AddressOf UpdateLater

                    ' load the current user setting
                    loadRestoreMode()

                    _ProgressUI.ShowDialog()

                End If

            Catch ex As Exception
                System.Diagnostics.Debug.WriteLine(ex.ToString)
            End Try

        End If


        Dim app As New Start
        app.Run()

    End Sub

    Private Shared Sub UpdateNow()

        Try
            saveRestoreMode()

            BackupFiles(needsupdate)

            ' remove existing files and download the remote files
            UpdateFiles(needsupdate, remoteFolder, filesInUse)


            ' update configuration with last update time
            SetConfigurationSettings(baseDirectory, remoteFolder, updateFrequency, DateTime.Now)

            If filesInUse.Count > 0 Then

                Dim sb As New System.Text.StringBuilder()
                sb.AppendFormat(My.Resources.AutoUpdate_Files_Could_Not_Update, filesInUse.Count, baseDirectory)
                sb.Append(System.Environment.NewLine)


                sb.AppendFormat(My.Resources.AutoUpdate_For_Each_File)
                sb.Append(System.Environment.NewLine)
                sb.Append(System.Environment.NewLine)
                For Each key As String In filesInUse.Keys
                    Dim k As String = key.Remove(0, baseDirectory.Length)
                    Dim v As String = filesInUse.Item(key).ToString.Remove(0, baseDirectory.Length)
                    sb.AppendFormat("{0} <-- {1}{2}", k, v, System.Environment.NewLine)
                Next
                sb.Append(System.Environment.NewLine)
                sb.Append(My.Resources.AutoUpdate_After_Manual_Update)
                Message.Show(sb.ToString, Message.Type.Anticipated, My.Resources.AutoUpdate_Files_In_Use_Caption, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)

                System.Diagnostics.Process.Start("explorer.exe", """" & baseDirectory & """")
            End If

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine(ex.ToString)
        Finally
            _ProgressUI.Close()
            _ProgressUI.Dispose()
        End Try

    End Sub

    Private Shared Sub UpdateLater()
        saveRestoreMode()
        _ProgressUI.Close()
        _ProgressUI.Dispose()
    End Sub

    Private Shared Function GetExecutableName() As String
        Return Path.GetFileName(Assembly.GetExecutingAssembly().CodeBase)
    End Function


    Private Shared Sub GetConfigurationSettings(ByRef remoteFolder As String, ByRef userName As String, ByRef password As String, ByRef updateFrequency As Integer, ByRef lastUpdate As DateTime)

        VerifyConfigurationFile()


        Try

            ' read application settings (through config file)
            With ConfigurationManager.AppSettings

                remoteFolder = .Item("remoteFolder")
                userName = .Item("userName")
                password = .Item("password")
                Try
                    updateFrequency = Integer.Parse(.Item("updateFrequency"))
                Catch
                    updateFrequency = -1
                End Try
                Try
                    lastUpdate = DateTime.Parse(.Item("lastUpdate"))
                Catch
                    lastUpdate = DateTime.MaxValue
                End Try

            End With


        Catch ex As ConfigurationErrorsException

            ' if there is a configuration error, this is most likely due to a
            ' corrupt config file.  Therefore, delete and re-create the file.
            Try
                ' set path of config file to file.exe.config
                Dim configFilePath As String = _
                    Assembly.GetExecutingAssembly.Location & _
                        ".config"

                ' send file to recycle bin
                My.Computer.FileSystem.DeleteFile( _
                    configFilePath, _
                    FileIO.UIOption.OnlyErrorDialogs, _
                    FileIO.RecycleOption.SendToRecycleBin)

            Catch
                ' do nothing
            Finally
                ' recreate config file
                VerifyConfigurationFile()
            End Try

        Catch
            ' Don't leak sensitive information. 
            ' Exceptions may contain sensitive data so don't propagate them.
            ' Do not rethrow the original exception.
        End Try


    End Sub

    Private Shared Sub SetConfigurationSettings(ByVal localFolder As String, ByVal remoteFolder As String, ByVal updateFrequency As Integer, ByVal lastUpdate As DateTime)

        ' Verify that the configuration contains all expected settings (remote folder, update frequency and last update
        Dim configFilePath As String = VerifyConfigurationFile()

        Dim config As New ConfigXmlDocument
        config.Load(configFilePath)

        ' get appSettings node
        Dim appSettings As XmlElement = _
            CType(config.DocumentElement.GetElementsByTagName("appSettings").Item(0), XmlElement)

        ' get collection of configuration appSetting elements
        Dim appSettingElements As XmlNodeList = _
            appSettings.GetElementsByTagName("add")

        ' loop through configuration appSetting elements
        For Each appSetting As XmlElement In appSettingElements

            ' set value for each element key
            Select Case appSetting.GetAttribute("key").ToLower
                Case "remotefolder"
                    ' Set using Autoupdate Registration
                Case "updatefrequency"
                    ' Set using Autoupdate Registration
                Case "lastupdate"
                    appSetting.SetAttribute("value", lastUpdate.ToString("yyyy-MM-dd HH:mm:ss"))
            End Select

        Next

        config.Save(configFilePath)

    End Sub

    Private Shared Function VerifyConfigurationFile() As String

        ' set path of application config file to file.exe.config
        Dim configFilePath As String = _
            Assembly.GetExecutingAssembly.Location & _
                ".config"

        ' only create new config file if it doesn't already exist
        If File.Exists(configFilePath) AndAlso _
            My.Computer.FileSystem.GetFileInfo(configFilePath).Length > 0 Then
            Return configFilePath
        End If

        ' create new XML document
        Dim config As New XmlDocument()

        ' add declaration node (<?xml version='1.0...? />)
        config.AppendChild( _
            config.CreateProcessingInstruction( _
                "xml", _
                "version=""1.0"" encoding=""utf-8""" _
            ) _
        )

        Dim configuration As XmlElement

        ' add root configuration element
        Dim childConfiguration As XmlElement
        childConfiguration = config.CreateElement("configuration")
        config.AppendChild(childConfiguration)
        configuration = childConfiguration

        ' add configSections
        Dim configSections As XmlElement
        childConfiguration = config.CreateElement("configSections")
        configuration.AppendChild(childConfiguration)
        configSections = childConfiguration

        ' add configSections/section
        Dim sectionLicenses As XmlElement
        childConfiguration = config.CreateElement("section")
        childConfiguration.SetAttribute("name", "licenses")
        childConfiguration.SetAttribute("type", "SyreRa.Registration.Configuration.LicenseConfigurationSection, SyreRa.Registration")
        configSections.AppendChild(childConfiguration)
        sectionLicenses = childConfiguration

        ' add startup
        Dim startup As XmlElement
        childConfiguration = config.CreateElement("startup")
        configuration.AppendChild(childConfiguration)
        startup = childConfiguration

        ' add startup/supportedRuntime
        Dim supportedRuntime As XmlElement
        childConfiguration = config.CreateElement("supportedRuntime")
        ' .NET 2.0 hard-coded
        childConfiguration.SetAttribute("version", "v2.0.50727")
        startup.AppendChild(childConfiguration)
        supportedRuntime = childConfiguration

        ' add configuration/licenses
        Dim licenses As XmlElement
        childConfiguration = config.CreateElement("licenses")
        configuration.AppendChild(childConfiguration)
        licenses = childConfiguration

        ' add configuration/appSettings
        Dim appSettings As XmlElement
        childConfiguration = config.CreateElement("appSettings")
        configuration.AppendChild(childConfiguration)
        appSettings = childConfiguration

        ' Add DataDynamics license
        Dim userInformation As XmlElement
        userInformation = config.CreateElement("add")
        userInformation.SetAttribute("key", "DataDynamicsARLic")
        userInformation.SetAttribute("value", "Licensee Name,SyreRa,YOUR-SERIAL-NUMBER,YOUR-LICENSE-KEY")

        appSettings.AppendChild(userInformation)

        Dim setting As XmlElement

        ' add appSetting elements and set default values
        setting = config.CreateElement("add")
        setting.SetAttribute("key", "remoteFolder")
        setting.SetAttribute("value", String.Empty)
        appSettings.AppendChild(setting)

        setting = config.CreateElement("add")
        setting.SetAttribute("key", "userName")
        setting.SetAttribute("value", String.Empty)
        appSettings.AppendChild(setting)

        setting = config.CreateElement("add")
        setting.SetAttribute("key", "password")
        setting.SetAttribute("value", String.Empty)
        appSettings.AppendChild(setting)

        setting = config.CreateElement("add")
        setting.SetAttribute("key", "updateFrequency")
        setting.SetAttribute("value", "-1")
        appSettings.AppendChild(setting)

        setting = config.CreateElement("add")
        setting.SetAttribute("key", "lastUpdate")
        ' we could default to now but this makes logic easier for checking whether an 
        ' update has been performed for this interval.  If we set to now, then we'd have
        ' to follow the update-first / check-later pattern
        setting.SetAttribute("value", "1900-01-01 00:00:00")
        appSettings.AppendChild(setting)

        ' save file
        config.Save(configFilePath)
        Return configFilePath

    End Function


    Private Shared Function BrowseLocalFolder() As String

        Dim fd As New SaveFileDialog()

        With fd
            .Title = My.Resources.AutoUpdate_BrowseFolder_Title
            .FileName = GetExecutableName()
            .Filter = "Executable Files (*.exe)|*.exe"
            .InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
            If .ShowDialog() <> DialogResult.OK Then Return Nothing
        End With

        Return Path.GetDirectoryName(fd.FileName) + "\"

    End Function

    Private Shared Function GetDirectoryContents(ByVal url As String, ByVal deep As Boolean) As SortedList

        ' Create XmlDocument that will hold the response to the PROPFIND verb
        Dim doc As XmlDocument

        ' create HttpWebRequest to retrieve directory listing
        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        request.Headers.Add("Translate: f")
        request.KeepAlive = False
        request.ProtocolVersion = HttpVersion.Version10

        ' authenticate request
        AuthenticateRequest(request)

        ' issue the PROPFIND verb and request the displayname, iscollection, getlastmodified and href properties
        ' set the PROPFIND method

        Dim requestContent As String = _
            "<?xml version='1.0' encoding='utf-8' ?>" + _
            "<a:propfind xmlns:a='DAV:'>" + _
            "  <a:prop>" + _
            "    <a:displayname/>" + _
            "    <a:iscollection/>" + _
            "    <a:getlastmodified/>" + _
            "  </a:prop>" + _
            "</a:propfind>"

        request.Method = "PROPFIND"

        If deep Then
            request.Headers.Add("Depth: infinity")
        Else
            request.Headers.Add("Depth: 1")
        End If

        ' set the content length
        request.ContentLength = requestContent.Length
        request.ContentType = "text/xml"
        Dim requestStream As Stream
        requestStream = request.GetRequestStream()
        requestStream.Write(System.Text.Encoding.ASCII.GetBytes(requestContent), 0, System.Text.Encoding.ASCII.GetBytes(requestContent).Length)
        requestStream.Close()

        ' Get the response
        Dim response As HttpWebResponse
        Dim responseReader As StreamReader

        Try
            response = CType(request.GetResponse(), HttpWebResponse)
            responseReader = New StreamReader(response.GetResponseStream())
        Catch we As WebException
            _Log.Debug("APPMANAGER:  Error accessing Url " + url)
            _Log.Debug(we.Message, we)
            Throw we
        End Try


        'Next, create a stringbuilder and StringWriter and read the stream into the string
        Dim sb As New StringBuilder()
        Dim buffer(1024) As Char
        Dim charsRead As Integer = 0

        charsRead = responseReader.Read(buffer, 0, 1024)
        Do While charsRead > 0
            sb.Append(buffer, 0, charsRead)
            charsRead = responseReader.Read(buffer, 0, 1024)
        Loop
        responseReader.Close()

        ' create xmldocument from response and setup namespace manager
        doc = New XmlDocument()
        doc.LoadXml(sb.ToString)

        Dim nsmgr As New XmlNamespaceManager(doc.NameTable)
        'create Nodelists of the displayname, iscollection and href properties
        nsmgr.AddNamespace("a", "DAV:")
        Dim v_nl_Displayname As XmlNodeList = doc.SelectNodes("//a:prop/a:displayname", nsmgr)
        Dim v_nl_Iscollection As XmlNodeList = doc.SelectNodes("//a:prop/a:iscollection", nsmgr)
        Dim v_nl_Getlastmodified As XmlNodeList = doc.SelectNodes("//a:prop/a:getlastmodified", nsmgr)
        ' the xml in the response identifies the resources using the href element
        Dim v_nl_Url As XmlNodeList = doc.SelectNodes("//a:href", nsmgr)

        'Create a List of Resources to download based on the contents of the v_nl_* lists
        Dim resourceList As New SortedList
        Dim resource As Resource
        Dim resourceName As String
        Dim resourceUrl As String
        Dim separator As Char() = {"/"c}
        url = url.ToLower.TrimEnd(separator)

        For i As Integer = 0 To v_nl_Displayname.Count - 1
            ' create Resource object 
            resourceName = v_nl_Displayname.Item(i).InnerText.ToLower

            ' do not download or delete files named index.htm
            If resourceName.Equals("index.htm") Then
                Continue For
                ' do not download web.config file
            ElseIf resourceName.Equals("web.config") Then
                Continue For
            ElseIf resourceName.EndsWith(".pdb") Then
                Continue For
                ' is this resource the current folder? (the requested url)
            ElseIf Not v_nl_Url.Item(i).InnerText.ToLower.TrimEnd(separator).Equals(url) Then
                resource = New Resource
                resource.Name = v_nl_Displayname.Item(i).InnerText
                resource.IsFolder = Convert.ToBoolean(Convert.ToInt32(v_nl_Iscollection.Item(i).InnerText))
                resource.Url = v_nl_Url.Item(i).InnerText
                resource.LastModified = Convert.ToDateTime(v_nl_Getlastmodified.Item(i).InnerText).ToUniversalTime
                ' add resource to sortedlist if it does not already exist
                resourceList.Add(resource.Url, resource)
            End If

        Next
        Return resourceList

    End Function

    Private Shared Function CompareContents(ByVal remoteFolder As String, ByVal localFolder As String) As SortedList

        Dim remoteDirectoryContents As SortedList = GetDirectoryContents(remoteFolder, True)

        ' create list of resources to return
        Dim updateResources As New SortedList
        Dim resource As Resource
        Dim localName As String
        ' open log so that multiple callers may append results to same log file
        Dim app_log As New System.IO.StreamWriter("autoUpdate.log")
        Try
            Dim url As String
            For Each url In remoteDirectoryContents.Keys
                resource = CType(remoteDirectoryContents(url), Resource)
                localName = url.Replace(remoteFolder, localFolder)
                If Not IsWithinFolder(localFolder, localName) Then
                    app_log.WriteLine("------------------------------------------------")
                    app_log.WriteLine("outside local folder, skipped: url= " + url)
                    Continue For
                End If
                resource.LocalPath = localName
                app_log.WriteLine("------------------------------------------------")
                app_log.WriteLine("localName= " + localName)
                app_log.WriteLine("url= " + url)
                app_log.WriteLine("resource.IsFolder= " + resource.IsFolder.ToString)
                app_log.WriteLine("File.Exists(localName)= " + System.IO.File.Exists(localName).ToString)

                ' If the resource is a folder, create it if it does not exist
                If resource.IsFolder Then

                    If Not Directory.Exists(localName) Then
                        ' remote directory does not exist, add to list of paths to create
                        updateResources.Add(url, resource)
                    End If

                Else

                    If Not File.Exists(localName) Then
                        updateResources.Add(url, resource)
                    Else
                        ' create download path from first element in folder array and update url
                        app_log.WriteLine("resource.LastModified= " + resource.LastModified.ToString("yyyy-MM-dd HH:mm:ss"))
                        app_log.WriteLine("File.GetLastWriteTimeUtc(localName)= " + File.GetLastWriteTimeUtc(localName).ToString("yyyy-MM-dd HH:mm:ss"))
                        app_log.WriteLine("GetLastWriteTimeUtc(localName) < resource.LastModified = " + (File.GetLastWriteTimeUtc(localName) < resource.LastModified).ToString)

                        If File.GetLastWriteTimeUtc(localName) < resource.LastModified Then
                            updateResources.Add(url, resource)
                        End If

                    End If

                End If
            Next
        Catch ex As Exception
            app_log.WriteLine(ex.ToString())
        Finally
            app_log.Close()
        End Try
        ' return list of paths to create and resources to download
        Return updateResources

    End Function

    Private Shared Function IsWithinFolder(ByVal folder As String, ByVal candidate As String) As Boolean
        Try
            Dim root As String = Path.GetFullPath(folder)
            If Not root.EndsWith(Path.DirectorySeparatorChar.ToString()) Then
                root &= Path.DirectorySeparatorChar
            End If
            Dim fullPath As String = Path.GetFullPath(candidate)
            Return fullPath.StartsWith(root, StringComparison.OrdinalIgnoreCase)
        Catch
            Return False
        End Try
    End Function

    Private Shared Function CopyStreamToDisk(ByVal responseStream As Stream) As String

        ' create a buffer and file stream
        Dim buffer(4096) As Byte
        Dim bytesRead As Integer
        Dim fileName As String = Path.GetTempFileName()
        Dim fileStream As FileStream
        ' Open the file for writing
        fileStream = File.Open(fileName, FileMode.Create, FileAccess.ReadWrite)
        Try
            ' read enough bytes from the stream to fill the buffer
            bytesRead = responseStream.Read(buffer, 0, 4096)

            ' read through the response stream and write the data to the file
            Do While (bytesRead > 0)

                ' write the bytes read to disk
                fileStream.Write(buffer, 0, bytesRead)
                bytesRead = responseStream.Read(buffer, 0, 4096)

            Loop
        Catch
            ' a failed read leaves no temp file behind
            fileStream.Close()
            File.Delete(fileName)
            Throw
        End Try

        ' close file stream
        fileStream.Close()

        ' return the path to the temp file
        Return fileName

    End Function

    Private Shared Sub UpdateFile(ByVal url As String, ByVal resource As Resource, ByVal filesInUse As SortedList)

        ' Create HttpWebRequest
        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        AuthenticateRequest(request)

        ' Use if modified since header to prevent unnecessary file downloads
        If (File.Exists(resource.LocalPath)) Then
            request.IfModifiedSince = File.GetLastWriteTime(resource.LocalPath)
        End If

        ' Create HttpWebResponse
        Dim response As HttpWebResponse

        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch we As WebException

            ' there are two cases to consider
            ' 1:  The request results in a 304 not modified
            If we.Response Is Nothing Then
                Message.Show(String.Format(My.Resources.Error_Access, url, Environment.NewLine, we.Message), Message.Type.Error, My.Resources.Download_Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
            Else
                Dim httpResponse As HttpWebResponse
                httpResponse = CType(we.Response, HttpWebResponse)

                If httpResponse.StatusCode = HttpStatusCode.NotModified Then
                    we.Response.Close()
                    ' The file is not modified, and we don't want to send the file again
                    ' and waste bandwidth
                    Exit Sub
                Else
                    ' The second case is any other error.  
                    ' In both cases, the report has failed to update.
                    we.Response.Close()
                    Message.Show(String.Format(My.Resources.Error_Access, url, Environment.NewLine, we.Message), Message.Type.Error, My.Resources.Download_Error, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1)
                End If

            End If
            ' Exit because no download is necessary
            Exit Sub
        End Try

        ' Get Response stream
        Dim responseStream As Stream = Nothing

        Dim tmpPath As String
        Dim targetPath As String = resource.LocalPath
        ' Copy Response to disk
        Try

            responseStream = response.GetResponseStream()
            tmpPath = CopyStreamToDisk(responseStream)

            If File.Exists(targetPath) Then

                Try
                    ' handle any special file types (that require uninstall, re-install, register, etc...)
                    SpecialFileHandling(targetPath, True)
                    ' Remove the existing file
                    File.Delete(targetPath)

                Catch ex As Exception

                    ' if security/access exception then file is likely being used
                    targetPath = targetPath & "." & File.GetLastWriteTime(tmpPath).ToString("yyyyMMddHHmmss")
                    filesInUse.Add(resource.LocalPath, targetPath)
                End Try
            End If

            ' Move temp file to target path
            File.Move(tmpPath, targetPath)

            ' Set Last Modified Date on file
            File.SetLastWriteTimeUtc(targetPath, resource.LastModified)

            ' handle any special file types (that require uninstall, re-install, register, etc...)
            ' after moving file
            SpecialFileHandling(targetPath, False)

        Catch ex As Exception
            System.Diagnostics.Debug.WriteLine("APPMANAGER:  Error writing to:  " & targetPath)
            Throw ex
        Finally
            If Not responseStream Is Nothing Then
                responseStream.Close()
            End If
            If Not response Is Nothing Then
                response.Close()
            End If
            _ProgressUI.IncrementProgressbar(targetPath)
        End Try

    End Sub


    Private Shared Sub UpdateFiles(ByVal resourceList As SortedList, ByVal remoteFolder As String, ByVal filesInUse As SortedList)

        Dim url As String
        Dim resource As Resource
        Try
            Cursor.Current = Cursors.Default
            For Each url In resourceList.Keys

                ' get resource object for url
                resource = CType(resourceList(url), Resource)

                ' Check if the remote resource is a directory.
                If resource.IsFolder Then

                    ' resource is directory
                    Directory.CreateDirectory(resource.LocalPath)

                Else

                    ' resource is file
                    UpdateFile(url, resource, filesInUse)

                End If

            Next
        Catch ex As Exception
            Message.Show(ex, My.Resources.AutoUpdate_Error)
            ' the caller must not record a failed update as done
            Throw
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub


    Private Shared Sub SaveRestoreFiles(ByRef dstFolder As String, ByRef bakFiles As Dictionary(Of String, String))
        Dim srcFile As String
        Dim destFile As String

        Dim kvp As KeyValuePair(Of String, String)
        ' Save all local files to backup folder
        For Each kvp In bakFiles

            srcFile = kvp.Key
            destFile = kvp.Value
            If File.Exists(srcFile) Then
                File.Copy(srcFile, destFile)
            End If
        Next
    End Sub


    '''#Begin Restore Batch File Generator ------------------------------------------------------------------------------

    Private Shared Sub BuildRestoreScript(ByRef dstFolder As String, ByRef bakFiles As Dictionary(Of String, String))

        ' Esablish restore script path
        Dim restoreFilePath As String = dstFolder & "restore.bat"

        If File.Exists(restoreFilePath) Then
            File.Delete(restoreFilePath)
        End If

        Dim resFile As New StreamWriter(restoreFilePath)
        resFile.WriteLine("@ECHO OFF")
        resFile.WriteLine("")
        resFile.WriteLine(":begin_script")
        resFile.WriteLine("ECHO *** Please save your work and close all other programs before continuing. ***")
        resFile.WriteLine("PAUSE")
        resFile.WriteLine("")
        resFile.WriteLine("ECHO *** Begin Restore script. ***")
        resFile.WriteLine("")
        resFile.WriteLine(":begin_clean")
        Dim tempRestoreFilter As String = """" & Path.Combine(Path.GetTempPath, "*.0") & """"
        resFile.WriteLine(String.Format("IF EXIST {0} DEL /Q {0}", tempRestoreFilter))
        resFile.WriteLine("")

        Dim backupFile As String
        Dim sourceFile As String
        Dim tempFile As String
        Dim fileName As String
        Dim kvp As KeyValuePair(Of String, String)
        Dim i As Integer = 0

        resFile.WriteLine(":restore0")

        Dim rollbackLabel As String = "undo0"
        Dim previousLabel As String
        Dim successLabel As String
        ' Overwrite existing files with the backup files
        For Each kvp In bakFiles

            ' Because bakFiles is a dictionary of <source, backup>, 
            ' source is the key and backup is the value in this loop

            ' source is the entire path to the file 
            sourceFile = kvp.Key

            fileName = Path.GetFileName(sourceFile)

            backupFile = kvp.Value

            sourceFile = """" & sourceFile & """"
            tempFile = """" & Path.Combine(Path.GetTempPath, fileName & ".0") & """"
            backupFile = """" & backupFile & """"

            previousLabel = rollbackLabel

            i = i + 1

            rollbackLabel = "undo" & i.ToString
            successLabel = "restore" & i.ToString
            Dim missingFileLabel As String = "error_nonExist" & i.ToString
            Dim replaceFileLabel As String = "error_nonReplace" & i.ToString


            ' if backup file does not exist then skip to the error for non-existence
            resFile.WriteLine(String.Format("IF NOT EXIST {0} GOTO {1}", backupFile, missingFileLabel))

            resFile.WriteLine(String.Format("ECHO *** Restoring file '{0}' ...", fileName))

            ' Use above naming convention to create the tempFile in the temp folder from sourceFile, save only if exists
            resFile.WriteLine(String.Format("IF EXIST {0} COPY /Y {0} {1}", sourceFile, tempFile))

            ' Delete original sourceFile if above copy successful
            resFile.WriteLine(String.Format("IF EXIST {0} DEL /Q {0}", sourceFile))

            ' If there's an existing file at the target location, we know the deletion didn't work,
            ' skip to the error about failing to replace an existing file
            resFile.WriteLine(String.Format("IF EXIST {0} GOTO {1}", sourceFile, replaceFileLabel))

            ' If we reach this line, the source file does not exist (it either was never there
            ' or it was deleted by the above.  Overwrite source file with backup (in the dst/backup folder) file
            resFile.WriteLine(String.Format("COPY /Y {0} {1}", backupFile, sourceFile))

            ' Skip error & rollback sections and carry on with the next file.
            resFile.WriteLine(String.Format("GOTO {0}", successLabel))

            ' Start of rollback section (note, we are not indenting because the failure mode would skip one
            ' of our END IF blocks leaving the command prompt awaiting input for that block)
            resFile.WriteLine("")
            resFile.WriteLine(":" & previousLabel)
            ' If the file has already been restored over the failurepoint, we've already 
            ' rolled back, there's no more work to do, skip the rest of the script
            resFile.WriteLine(String.Format("IF NOT EXIST {0} GOTO end_script", tempFile))
            ' There's a temp file, so either the original file has alread been renamed
            ' or the version to backup was never there to begin with.
            ' Print a message about that.
            resFile.WriteLine(String.Format("ECHO *** Rolling back file '{0}' ...", fileName))
            ' in case target file already exists, delete it.
            resFile.WriteLine(String.Format("IF EXIST {0} DEL /Q {0}", sourceFile))
            ' If it did exist and we couldn't delete it, skip the rest of the restore script
            resFile.WriteLine(String.Format("IF EXIST {0} GOTO end_script", sourceFile))
            ' Rename temp file back to original source file
            resFile.WriteLine(String.Format("COPY /Y {0} {1}", tempFile, sourceFile))
            ' Do not recurse here or the call stack will get boggled up if there's more
            ' than one missing file for instance.
            ' Instead skip to the next section of rollbacks
            resFile.WriteLine(String.Format("GOTO {0}", rollbackLabel))

            ' Error section for backup file not existing
            resFile.WriteLine("")
            resFile.WriteLine(":" & missingFileLabel)
            resFile.WriteLine(String.Format("ECHO *** Backup file '{0}' not found.  Aborting...", fileName))
            resFile.WriteLine("GOTO undo0")

            ' Error section for target name already existing preventing successful file replacement
            resFile.WriteLine("")
            resFile.WriteLine(":" & replaceFileLabel)
            resFile.WriteLine(String.Format("ECHO *** Existing file '{0}' update failed.  Aborting...", fileName))
            resFile.WriteLine("GOTO undo0")

            resFile.WriteLine("")
            resFile.WriteLine(":" & successLabel)
        Next
        ' we've restored every file, go to end
        resFile.WriteLine("GOTO end_script")

        resFile.WriteLine("")

        ' Last rollback section: get rid of the temp files so they don't interfere with other restorations
        resFile.WriteLine(":" & rollbackLabel)
        resFile.WriteLine(String.Format("IF EXIST {0} DEL /Q {0}", tempRestoreFilter))
        resFile.WriteLine("GOTO end_script")

        resFile.WriteLine("")
        resFile.WriteLine(":end_script")
        resFile.WriteLine("ECHO *** End Restore script. ***")
        resFile.WriteLine("PAUSE")
        resFile.WriteLine("")
        resFile.Flush()
        resFile.Close()

    End Sub

    '''#End Restore Batch File Generator --------------------------------------------------------------------------------

    Private Shared Sub saveRestoreMode()
        Try
            ' get the current user setting
            Dim autoBackupCheck As Boolean = _ProgressUI.autoBackup.Checked

            ' get the application registry key
            Dim applicationKey As RegistryKey = Settings.GetRegistryKey(RegistryHive.CurrentUser, Settings.Level.Application)

            ' save the user setting
            applicationKey.SetValue("SyreRa.EQuIS.Forms.AutoUpdateUI.autoBackup", autoBackupCheck)
        Catch ex As Exception

        End Try
    End Sub


    Private Shared Sub loadRestoreMode()
        Try
            ' get the application registry key
            Dim applicationKey As RegistryKey = Settings.GetRegistryKey(RegistryHive.CurrentUser, Settings.Level.Application)

            ' get the current user setting
            Dim autoBackupCheck As Boolean = Convert.ToBoolean(applicationKey.GetValue("SyreRa.EQuIS.Forms.AutoUpdateUI.autoBackup", False))

            ' apply the user setting
            _ProgressUI.autoBackup.Checked = autoBackupCheck
        Catch ex As Exception

        End Try

    End Sub

    Private Shared Sub BackupFiles(ByRef resourceList As SortedList)

        ' Are we backing up?  If not jump out.
        If Not _ProgressUI.autoBackup.Checked Then Exit Sub

        Dim resource As Resource
        Dim url As String

        ' Make the AutoBackup folder..."AutoBackup"
        Dim baseDir As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)

        Dim dstFolder As String = baseDir & "\AutoBackup\"

        Dim appendDir As String = System.IO.Path.Combine(dstFolder, DateTime.Now.ToString("yyyy-MM-dd-HHmm"))

        ' Make a dst folder based on current datestamp....currentdatestamp
        Dim bakFolder As String = appendDir & "\"

        Dim bakFiles As New Dictionary(Of String, String)

        ' Collect all existing local files that are to be overwritten
        Dim localFilePath As String
        Dim bakFilePath As String
        For Each url In resourceList.Keys

            resource = CType(resourceList(url), Resource)

            If resource.IsFolder Then
                Continue For
            End If

            localFilePath = resource.LocalPath

            If File.Exists(localFilePath) Then

                ' create full path to backup file
                bakFilePath = bakFolder & Path.GetFileName(localFilePath)

                ' Add this to the backup list
                bakFiles.Add(localFilePath, bakFilePath)

            End If

        Next


        ' If there are local files to save up, then go do it!
        If bakFiles.Count > 0 Then
            Try

                If Not Directory.Exists(dstFolder) Then
                    My.Computer.FileSystem.CreateDirectory(dstFolder)
                End If

                If Not Directory.Exists(bakFolder) Then
                    My.Computer.FileSystem.CreateDirectory(bakFolder)
                End If

                ' copy local files to the backup destination folder
                SaveRestoreFiles(bakFolder, bakFiles)

                ' Create restore.bat file with files saved in bakFiles 
                BuildRestoreScript(bakFolder, bakFiles)

            Catch ex As Exception
                _Log.Error(ex.Message, ex)
            End Try

        End If

    End Sub

    Private Shared Sub AuthenticateRequest(ByVal Request As HttpWebRequest)

        ' configure authentication if user name was configured
        If Not String.IsNullOrEmpty(userName) Then

            ' add credentials
            Dim credentials As New CredentialCache
            Dim networkCredential As New NetworkCredential(userName, password)
            credentials.Add(Request.RequestUri, "Basic", networkCredential)
            Request.Credentials = credentials

        End If

    End Sub

    Private Shared Sub SpecialFileHandling(ByVal path As String, ByVal beforeDeletion As Boolean)
        Dim fileName As String = System.IO.Path.GetFileNameWithoutExtension(path)
        Select Case fileName.ToLower
            Case "syrera.interfaces.arcgis.desktop"
                Try
                    If beforeDeletion Then
                        UnRegisterAssembly()
                    Else
                        RegisterAssembly()
                    End If
                Catch ex As Exception
                    _Log.Error(ex.Message, ex)
                End Try

        End Select
    End Sub

    Private Shared Function RegisterAssembly() As Boolean
        Try
            If IsRunningArcGIS10() = True Then
                Dim execResult As Integer = ExecuteESRIRegAsm(String.Format("{0}{1}{0} /v {2} /p Desktop /s", ControlChars.Quote, [Assembly].GetExecutingAssembly.Location, GetArcGISRealVersion))
                If execResult = 0 Then Return True
            Else
                Return RunRegasm("SyreRa.Interfaces.ArcGIS.Desktop.dll")
            End If
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return False
    End Function
    Private Shared Function UnRegisterAssembly() As Boolean
        Try
            If IsRunningArcGIS10() = True Then
                Dim execResult As Integer = ExecuteESRIRegAsm(String.Format("{0}{1}{0} /v {2} /p Desktop /u /s", ControlChars.Quote, [Assembly].GetExecutingAssembly.Location, GetArcGISRealVersion))
                If execResult = 0 Then Return True
            Else
                Return UnRegAsm()
            End If
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return False
    End Function


    Private Shared Function ExecuteESRIRegAsm(ByVal args As String) As Integer
        Dim esriRegAsmExitCode As Integer = -1
        Try
            Dim psi As New ProcessStartInfo(GetESRIRegAsmPath, args)
            psi.CreateNoWindow = True
            psi.UseShellExecute = False
            Dim proc As Process = Process.Start(psi)
            proc.WaitForExit(30000)
            esriRegAsmExitCode = proc.ExitCode
            proc.Close()
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return esriRegAsmExitCode
    End Function

    Private Shared Function GetESRIRegAsmPath() As String
        Dim esriRegAsmPath As String = String.Empty
        Try

            Dim commonFilesFolder As String
            If String.IsNullOrEmpty(Environment.GetEnvironmentVariable("PROCESSOR_ARCHITEW6432")) Then
                commonFilesFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonProgramFiles)
            Else
                commonFilesFolder = Environment.GetEnvironmentVariable("COMMONPROGRAMFILES(x86)")
            End If
            esriRegAsmPath = """" & Path.Combine(commonFilesFolder, "ArcGIS\bin\ESRIRegAsm.exe") & """"

        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return esriRegAsmPath
    End Function
    Private Shared Function RunRegasm(ByVal assemblyFilename As String) As Boolean

        Dim regAsmPath As String = String.Empty
        Try
            regAsmPath = GetRegAsmPath()
            Dim psi As New ProcessStartInfo(regAsmPath)
            With psi
                .WindowStyle = ProcessWindowStyle.Hidden
                .UseShellExecute = True
                .Arguments = String.Format("{0} /tlb:{1} /codebase /nologo /silent", assemblyFilename, Path.ChangeExtension(assemblyFilename, ".tlb"))
                .WorkingDirectory = My.Application.Info.DirectoryPath
            End With

            Dim proc As Process
            proc = Process.Start(psi)

            ' wait up to 10 seconds for for regasm to complete
            proc.WaitForExit(10000)
        Catch ex As Exception
            Message.Show(New Exception(String.Format("There was an error registering {0} for COM Interop with {1}:{2}{2}{3}", assemblyFilename, regAsmPath, System.Environment.NewLine, ex.Message)))
            Return False
        End Try
        Return True

    End Function
    Private Shared Function UnRegAsm() As Boolean

        Dim processFileName As String
        Try
            processFileName = [Assembly].GetExecutingAssembly.CodeBase

            If processFileName.StartsWith("file:///") Then
                processFileName = processFileName.Substring(8)
            End If

            Dim sInfo As New ProcessStartInfo(GetRegAsmPath())
            With sInfo
                .WindowStyle = ProcessWindowStyle.Hidden
                .UseShellExecute = True
                .Arguments = " /unregister " & Path.GetFileName(processFileName)
                .WorkingDirectory = Path.GetDirectoryName(processFileName)
            End With

            Dim p As Process = Process.Start(sInfo)

            ' wait to shut down until registration is complete
            Return p.WaitForExit(10000)
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return False

    End Function

    Private Shared Function GetRegAsmPath() As String
        Dim regAsmPath As String = String.Empty
        Try

            Dim rootFramework As String = Convert.ToString(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Microsoft\.NETFramework", "InstallRoot", String.Empty))
            If Not Directory.Exists(rootFramework) Then
                rootFramework = Path.Combine(Environment.GetEnvironmentVariable("SystemRoot"), "Microsoft.NET\Framework")
            End If
            regAsmPath = Path.Combine(rootFramework, "v4.0.30319\regasm.exe")
            If Not File.Exists(regAsmPath) Then regAsmPath = Path.Combine(rootFramework, "v2.0.50727\regasm.exe")
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        Finally
            Try
                If Not File.Exists(regAsmPath) Then
                    regAsmPath = "regasm.exe"
                End If
            Catch
                ' do nothing
            End Try
        End Try
        Return regAsmPath


    End Function

    Private Shared _IsRunningArcGIS10 As Boolean?
    Private Shared Function IsRunningArcGIS10() As Boolean
        Try
            If Not _IsRunningArcGIS10.HasValue Then
                If Convert.ToDouble(GetArcGISRealVersion, System.Globalization.CultureInfo.InvariantCulture) >= 9.4 Then
                    _IsRunningArcGIS10 = True
                Else
                    _IsRunningArcGIS10 = False
                End If
            End If
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return _IsRunningArcGIS10.Value
    End Function
    Private Shared Function GetArcGISRealVersion() As String
        Dim realVersion As String = String.Empty
        Try
            realVersion = Convert.ToString(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\ArcGIS", "RealVersion", String.Empty))
            If Not String.IsNullOrEmpty(realVersion) Then
                realVersion = realVersion.Substring(0, realVersion.LastIndexOf("."))
            End If
        Catch ex As Exception
            _Log.Error(ex.Message, ex)
        End Try
        Return realVersion
    End Function


End Class
#End Region
