Imports System.Net
Imports System.Collections.Specialized
Imports System.Text
Imports System.Security.Cryptography
Imports System.Windows.Forms
Imports System.IO
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Namespace welvitec
Public Module ModuleLicence

    ''' <summary>
    ''' Each WMI query keeps the last non-null property it returns, and the preset texts remain when
    ''' nothing is found. Any failure except the board lookup returns the CachedText143 value, which
    ''' EnvoyerDemandeDemarrage treats as a failed lookup.
    ''' </summary>
    Public Function GetHardwareID() As String
        Try
            Dim cpu As String = Localization.StringTable.CachedText127()
            Dim bios As String = Localization.StringTable.CachedText128()
            Dim baseboard As String = Localization.StringTable.CachedText129()

            Dim cpuSearcher As New Management.ManagementObjectSearcher(Localization.StringTable.CachedText130())
            For Each obj As Management.ManagementObject In cpuSearcher.Get()
                If obj(Localization.StringTable.CachedText131()) IsNot Nothing Then
                    cpu = obj(Localization.StringTable.CachedText131()).ToString().Trim()
                End If
            Next

            Dim biosSearcher As New Management.ManagementObjectSearcher(Localization.StringTable.CachedText132())
            For Each obj As Management.ManagementObject In biosSearcher.Get()
                If obj(Localization.StringTable.CachedText133()) IsNot Nothing Then
                    bios = obj(Localization.StringTable.CachedText133()).ToString().Trim()
                End If
            Next

            ' The board lookup has its own handler, so its failure only replaces baseboard and
            ' does not discard the cpu and bios values.
            Try
                Dim board As New Management.ManagementObject(Localization.StringTable.CachedText134())
                board.Get()
                If board(Localization.StringTable.CachedText135()) IsNot Nothing Then
                    baseboard = board(Localization.StringTable.CachedText135()).ToString().Trim()
                End If
            Catch
                baseboard = Localization.StringTable.CachedText136()
            End Try

            If cpu.Contains(Localization.StringTable.CachedText137()) Then cpu = Localization.StringTable.CachedText138()
            If bios.ToUpper().Contains(Localization.StringTable.CachedText139()) OrElse bios.ToUpper().Contains(Localization.StringTable.CachedText140()) Then bios = Localization.StringTable.CachedText141()

            ' The three parts are joined with the same separator text.
            Return cpu & Localization.StringTable.CachedText142() & bios & Localization.StringTable.CachedText142() & baseboard
        Catch ex As Exception
            Return Localization.StringTable.CachedText143()
        End Try
    End Function

    ''' <summary>
    ''' The result is deterministic: the same input and product name always give the same key.
    ''' SHA-256 gives 32 bytes, which is 44 Base64 characters, so taking the first 16 is always in
    ''' range. Upper-casing means keys differing only in letter case coincide.
    ''' </summary>
    Public Function GenererCle(input As String) As String
        Dim str As String = My.Application.Info.ProductName
        Dim salt As String = Localization.StringTable.CachedText144()
        Dim projectname As String = Localization.StringTable.CachedText145()
        Dim product As String = str
        Dim hashSource As String = salt & projectname & product

        Dim bytes = Encoding.UTF8.GetBytes(input & hashSource)
        Dim hash = SHA256.Create().ComputeHash(bytes)
        Return Convert.ToBase64String(hash).Substring(0, 16).ToUpper()
    End Function

    ''' <summary>
    ''' UploadValues is synchronous, so the request blocks the caller despite the Async signature.
    ''' Branches are tried in order: a key from the server, then a locally generated key when
    ''' mode_autorise is 1, then an accepted status without a key. Any other reply falls through to
    ''' False.
    ''' </summary>
    Public Async Function EnvoyerDemandeDemarrage(nom As String, prenom As String, email As String) As Task(Of Boolean)
        Dim appName As String = My.Application.Info.ProductName
        Dim hardwareID As String = GetHardwareID()

        If hardwareID = Localization.StringTable.CachedText143() Then
            MsgBox(Localization.StringTable.CachedText261(), vbOKOnly)
            Return False
        End If

        Try
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls13 Or SecurityProtocolType.Tls12

            Using client As New WebClient()
                Dim data As New NameValueCollection()
                data(Localization.StringTable.CachedText262()) = nom.Trim()
                data(Localization.StringTable.CachedText263()) = prenom.Trim()
                data(Localization.StringTable.CachedText264()) = email.Trim()
                data(Localization.StringTable.CachedText265()) = hardwareID.Trim()
                data(Localization.StringTable.CachedText147()) = appName.Trim().ToLower()

                Dim response = client.UploadValues(Localization.StringTable.CachedText266(), Localization.StringTable.CachedText149(), data)
                Dim result As JObject = JObject.Parse(Encoding.UTF8.GetString(response))

                Dim status As String = result(Localization.StringTable.CachedText150())?.ToString()
                Dim msg As String = result(Localization.StringTable.CachedText154())?.ToString()
                Dim idDemande As Integer = CInt(result(Localization.StringTable.CachedText267()))
                Dim cleLicence As String = result(Localization.StringTable.CachedText268())?.ToString()
                Dim mode_autorise As Integer = CInt(result(Localization.StringTable.CachedText269()))

                If Not String.IsNullOrWhiteSpace(cleLicence) Then
                    My.Settings.licence = cleLicence
                    My.Settings.Save()
                    MessageBox.Show(Localization.StringTable.CachedText270(), Localization.StringTable.CachedText271(), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Return True

                ElseIf mode_autorise = 1 AndAlso String.IsNullOrWhiteSpace(cleLicence) Then
                    ' The locally generated key is derived from the same hardwareID that was sent,
                    ' and it is saved only after the server confirms registration.
                    Dim generatedKey = GenererCle(hardwareID)

                    If Await EnregistrerLicenceAutomatique(idDemande, generatedKey) Then
                        My.Settings.licence = generatedKey
                        My.Settings.Save()
                        MessageBox.Show(Localization.StringTable.CachedText272(), Localization.StringTable.CachedText273(), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        Return True
                    Else
                        Return False
                    End If

                ElseIf status = Localization.StringTable.CachedText274() Then
                    If mode_autorise = 0 Then
                        MessageBox.Show(Localization.StringTable.CachedText275(), Localization.StringTable.CachedText276(), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Else
                        MessageBox.Show(Localization.StringTable.CachedText277(), Localization.StringTable.CachedText278(), MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                    ' Returns True even though no licence is stored in this branch.
                    Return True
                End If
            End Using
        Catch ex As Exception
            MsgBox(Localization.StringTable.CachedText279() & ex.Message)
            Return False
        End Try

        Return False
    End Function


    ''' <summary>
    ''' An empty stored licence returns False without any network call. With a matching status, the
    ''' CachedText152 field is treated as a Boolean, and True there means the licence is rejected.
    ''' Any other status shows the server message, and any exception shows a warning. Both cases
    ''' return False.
    ''' </summary>
    Public Function checkLIcence() As Boolean
        ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls13 Or SecurityProtocolType.Tls12

        Try
            Dim licence As String = My.Settings.licence
            Dim appName As String = My.Application.Info.ProductName

            If String.IsNullOrWhiteSpace(licence) Then Return False

            Using wclient As New WebClient()
                Dim data As New NameValueCollection()
                data.Add(Localization.StringTable.CachedText146(), licence)
                data.Add(Localization.StringTable.CachedText147(), appName)

                Dim response = wclient.UploadValues(Localization.StringTable.CachedText148(), Localization.StringTable.CachedText149(), data)
                Dim result As JObject = JsonConvert.DeserializeObject(Of JObject)(Encoding.UTF8.GetString(response))

                If result(Localization.StringTable.CachedText150()).ToString() = Localization.StringTable.CachedText151() Then
                    If result(Localization.StringTable.CachedText152()) Then
                        Return False
                    Else
                        Return True
                    End If
                Else
                    MessageBox.Show(Localization.StringTable.CachedText153() & Environment.NewLine & result(Localization.StringTable.CachedText154()).ToString(), Localization.StringTable.CachedText155(), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return False
                End If
            End Using
        Catch ex As Exception
            MessageBox.Show(Localization.StringTable.CachedText156() & Environment.NewLine & Environment.NewLine & ex.Message, Localization.StringTable.CachedText157(), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Posts the request id and key as form data and returns True only if the reply's status equals
    ''' the same accepted value that EnvoyerDemandeDemarrage checks.
    ''' </summary>
    Public Async Function EnregistrerLicenceAutomatique(idDemande As Integer, cleLicence As String) As Task(Of Boolean)
        Dim apiUrl As String = Localization.StringTable.CachedText280()

        Using client As New Net.Http.HttpClient()
            Dim content As New Net.Http.FormUrlEncodedContent(New Dictionary(Of String, String) From {
                {Localization.StringTable.CachedText267(), idDemande.ToString()},
                {Localization.StringTable.CachedText281(), cleLicence}
            })

            Try
                Dim response = Await client.PostAsync(apiUrl, content)
                Dim responseString = Await response.Content.ReadAsStringAsync()
                ' A reply without the expected status key throws KeyNotFoundException, which the
                ' Catch below turns into an error message and False.
                Dim json = JsonConvert.DeserializeObject(Of Dictionary(Of String, String))(responseString)

                If json(Localization.StringTable.CachedText150()) = Localization.StringTable.CachedText274() Then
                    Return True
                Else
                    MessageBox.Show(Localization.StringTable.CachedText282() & json(Localization.StringTable.CachedText154()), Localization.StringTable.CachedText155(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Return False
                End If
            Catch ex As Exception
                MessageBox.Show(Localization.StringTable.CachedText283() & ex.Message, Localization.StringTable.CachedText155(), MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
            End Try
        End Using
    End Function
    ''' <summary>
    ''' The Timer is System.Windows.Forms.Timer, so Tick runs on the UI thread and needs a running
    ''' message loop.
    ''' </summary>
    Public NotInheritable Class LicenceManager
        Private Shared licenceVerifiee As Func(Of Boolean)
        Private Shared ReadOnly timer As New Timer()

        ' Initialisation avec une fonction personnalisée de vérification
        Public Shared Sub Initialiser(verificationFunction As Func(Of Boolean))
            ' Each call adds another Tick handler, so calling Initialiser twice makes every tick
            ' run the check twice.
            licenceVerifiee = verificationFunction

            timer.Interval = 30 * 60 * 1000 ' 30 minutes
            AddHandler timer.Tick, AddressOf ExecuterDeclenchementVerification
            timer.Start()
        End Sub

        ' Méthode exécutée à l'intervalle défini
        Private Shared Sub ExecuterDeclenchementVerification(sender As Object, e As EventArgs)
            ' A Nothing callback disables the check. A False result shows a warning and ends the
            ' whole process with exit code 0.
            If licenceVerifiee IsNot Nothing AndAlso Not licenceVerifiee.Invoke() Then
                MessageBox.Show(Localization.StringTable.CachedText259(), Localization.StringTable.CachedText260(), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Environment.Exit(0)
            End If
        End Sub

    End Class
End Module

End Namespace
