' Searches a registry key, and optionally its subtree, for key names, value names and value data
' that match filter strings, and adds each hit as a three-column row to the shared scan-result
' table. FastRegistrySearch makes separate passes over the key's own name, its subkey names and
' its values, then recurses into subkeys. It writes the key being scanned into a shared location
' variable and stops when the shared cancel flag is set. SetRegistrySecurity replaces a key's
' access list and owner, and LeftOf and RightOf are string helpers that return the input on error.
Imports Microsoft.Win32
Imports System.Security.AccessControl
Imports System.Security.Principal

Module SearchEngine_for_registry

    ''' <summary>
    ''' Returns False when key is Nothing or when cancel stops the search at any depth, and True
    ''' once the key and, with includeSubKeys, its reachable subkeys are done. Filter entries that
    ''' are Nothing, empty or a single space are ignored. Matching ignores case and is a substring
    ''' test, or a whole-string test with matchExactString. An error on one subkey or value is
    ''' caught and that item is skipped, so a partial search still returns True.
    ''' </summary>
    Public Function FastRegistrySearch(ByVal key As RegistryKey, ByVal searchFilters As List(Of String), _
                                       ByVal excludeKeys As List(Of String), ByVal searchKeys As Boolean, _
                                       ByVal searchValues As Boolean, ByVal searchData As Boolean, _
                                       ByVal includeSubKeys As Boolean, ByVal matchExactString As Boolean, _
                                       ByVal rootkey As Boolean) As Boolean

        'check if key is null
        If key Is Nothing Then

            Return False

        End If

        Dim somethingFound As Boolean = False

        Dim exclude As Boolean = False

        Dim foundLocation As String = String.Empty

        Dim foundAtValue As String = String.Empty

        ' Set before any matching, so the shared location shows the key now being scanned. The
        ' trailing backslash is kept in the location column of key rows.
        p_CurrentLocation = key.ToString & "\"


        ' An exclude entry matches when it appears anywhere in the key's full path, ignoring case,
        ' so "temp" excludes both "...\Temp" and "...\TempData". An excluded key still has its
        ' subkeys and values enumerated below, but this flag suppresses every match.
        For Each searchExcludevar As String In excludeKeys

            If Not String.IsNullOrEmpty(searchExcludevar) Then

                ' A lone space is treated like an empty entry.
                If searchExcludevar.Equals(" ") Then

                    Continue For

                End If

                If key.ToString.ToLower.Contains(searchExcludevar.ToLower) Then

                    exclude = True

                    Exit For

                End If
            End If
        Next

        If Not exclude Then
            ' Search for all Root Key that contain strings of searchFilters
            If rootkey = True Then

                ' Recursive calls pass False here, because the parent's subkey pass has already
                ' tested each subkey's name. This pass therefore runs only for the key the outer
                ' caller names.
                Dim keyName As String = key.ToString()

                If keyName.Contains("\") Then

                    ' For "HKEY_CURRENT_USER\Software\Foo", the text after the last separator
                    ' gives keyName "Foo".
                    keyName = keyName.Substring(keyName.LastIndexOf("\") + 1)
                End If

                somethingFound = False

                foundLocation = key.ToString

                For Each entry As String In searchFilters

                    If Not String.IsNullOrEmpty(entry) Then

                        If entry.Equals(" ") Then

                            Continue For

                        End If

                        ' With matchExactString, the filter "foo" matches the name "Foo" but not
                        ' "FooBar"; without it, both match. The first matching filter ends the
                        ' loop, so one name adds at most one row.
                        If (matchExactString) Then

                            If Not keyName.ToLower.Equals(entry.ToLower) Then

                                Continue For

                            Else

                                somethingFound = True
                                Exit For


                            End If
                        Else

                            If keyName.ToLower.Contains(entry.ToLower) Then

                                somethingFound = True

                                Exit For
                            End If
                        End If
                    End If
                Next

                If somethingFound Then

                    ' Row layout used by every pass: the matched text, the kind of hit, then the
                    ' location where it was found.
                    Dim details(2) As String

                    details(0) = keyName

                    details(1) = "Registry Key"

                    details(2) = p_CurrentLocation

                    local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(details)

                End If
            End If

        End If

        '------------------------------------------------------------------


        ' Search for all Keys that contain strings of searchFilters
        somethingFound = False

        foundLocation = String.Empty


        'check for found key
        If searchKeys Then

            For Each foundKey As String In key.GetSubKeyNames

                Try
                    ' The cancel flag is polled once per subkey and once per value, so a cancel
                    ' takes effect between items.
                    If StatusOfCancel = True Then 'this help to stop search

                        Return False

                    End If

                    p_CurrentLocation = key.ToString & "\"

                    If Not exclude Then

                        somethingFound = False

                        foundLocation = key.ToString & "\" & foundKey


                        For Each entry As String In searchFilters

                            If Not String.IsNullOrEmpty(entry) Then

                                If entry.Equals(" ") Then

                                    Continue For

                                End If

                                If (matchExactString) Then

                                    If Not foundKey.ToLower.Equals(entry.ToLower) Then

                                        Continue For

                                    Else

                                        somethingFound = True
                                        Exit For


                                    End If
                                Else

                                    If foundKey.ToLower.Contains(entry.ToLower) Then

                                        somethingFound = True

                                        Exit For
                                    End If
                                End If
                            End If
                        Next

                        If somethingFound Then
                            Dim details(2) As String

                            details(0) = foundKey

                            details(1) = "Registry Key"

                            ' The location is the parent path, so the row's name and location
                            ' together give the full path of the hit.
                            details(2) = p_CurrentLocation

                            local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(details)

                        End If
                    End If

                Catch ex As Exception

                End Try

            Next
        End If

        '------------------------------------------------------------------


        ' Search for all Value and Data that contain string of searchFilters
        If searchValues OrElse searchData Then

            ' One pass over the values serves both the name search and the data search.
            For Each valueName As String In key.GetValueNames()

                Try
                    If StatusOfCancel = True Then 'this help to stop search

                        Return False

                    End If

                    If Not exclude Then

                        somethingFound = False

                        foundLocation = key.ToString & "\"

                        If searchValues Then


                            For Each entry As String In searchFilters
                                If Not String.IsNullOrEmpty(entry) Then

                                    If entry.Equals(" ") Then

                                        Continue For

                                    End If

                                    If (matchExactString) Then
                                        If Not valueName.ToLower.Equals(entry.ToLower) Then
                                            Continue For
                                        Else
                                            somethingFound = True
                                            Exit For

                                        End If

                                    Else
                                        If valueName.ToLower.Contains(entry.ToLower) Then
                                            somethingFound = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next

                            If somethingFound Then
                                Dim details(2) As String

                                details(0) = valueName

                                details(1) = "Registry Value Name"

                                details(2) = foundLocation

                                local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(details)

                            End If
                        End If

                    End If


                    ' The data test runs after the name test and independently of it, so a value
                    ' whose name and data both match adds two rows.
                    somethingFound = False

                    foundLocation = key.ToString & "\"

                    ' The data becomes a string by implicit conversion. A missing value, or data
                    ' that cannot convert, raises inside the Try, and that value's data search is
                    ' skipped.
                    foundAtValue = key.GetValue(valueName)

                    If Not exclude Then


                        If searchData Then

                            For Each entry As String In searchFilters
                                If Not String.IsNullOrEmpty(entry) Then

                                    If entry.Equals(" ") Then

                                        Continue For

                                    End If

                                    If (matchExactString) Then
                                        If Not foundAtValue.ToLower.Equals(entry.ToLower) Then
                                            Continue For
                                        Else
                                            somethingFound = True
                                            Exit For

                                        End If

                                    Else
                                        If foundAtValue.ToLower.Contains(entry.ToLower) Then
                                            somethingFound = True
                                            Exit For
                                        End If
                                    End If
                                End If
                            Next

                            If somethingFound Then
                                Dim details(2) As String

                                details(0) = foundAtValue

                                details(1) = "Registry Value Data"

                                ' The location for data hits is the key path with trailing
                                ' backslash, then " ->> ", then the value name.
                                details(2) = foundLocation & " ->> " & valueName

                                local_dataset.Tables(Table_Scan_Result_Table_name).Rows.Add(details)

                            End If
                        End If
                    End If

                Catch ex As Exception
                End Try
            Next
        End If

        '------------------------------------------------------------------

        exclude = False
        ' Recursively call FastRegistrySearch function to all subkeys
        If includeSubKeys Then
            ' The exclusion test is repeated because the flag was just cleared. An excluded key is
            ' not descended into, so nothing beneath it is searched.
            For Each excludeFolder As String In excludeKeys

                If Not String.IsNullOrEmpty(excludeFolder) Then

                    If excludeFolder.Equals(" ") Then

                        Continue For

                    End If

                    If key.ToString.ToLower().Contains(excludeFolder.ToLower) Then

                        exclude = True
                        Exit For
                    End If


                End If
            Next

            If Not exclude Then
                For Each subkeyName As String In key.GetSubKeyNames()

                    Try
                        ' Each subkey is opened read-only and disposed after its subtree is
                        ' searched. An open that throws, such as access denied, skips only that
                        ' subtree.
                        Using subkey As RegistryKey = key.OpenSubKey(subkeyName)

                            If Not FastRegistrySearch(subkey, searchFilters, excludeKeys, searchKeys, searchValues,
                                        searchData, includeSubKeys, matchExactString, False) Then

                                ' A False from any depth, normally a cancel, unwinds the whole
                                ' recursion, and the remaining sibling subkeys are not searched.
                                Return False

                            End If
                        End Using
                    Catch ex As Exception

                    End Try
                Next
            End If
        End If

        Return True

    End Function

    ''' <summary>
    ''' Cuts off inheritance and removes every account-based rule. It then grants full control to
    ''' the given domain user, makes that user owner, and gives "Authenticated Users" delete rights.
    ''' Nothing reaches the registry until SetAccessControl, so the key must be open with rights to
    ''' change permissions and owner. Any failure is swallowed.
    ''' </summary>
    Public Sub SetRegistrySecurity(ByVal key As RegistryKey, ByVal domainName As String, ByVal userName As String)

        '
        ' this code get ownership of key and protect key from need of change due to this code
        '

        Try
            Dim registrySecurity As RegistrySecurity = key.GetAccessControl()

            ' True blocks inheritance from the parent key, and False discards the inherited rules
            ' instead of copying them as explicit ones.
            registrySecurity.SetAccessRuleProtection(True, False)

            ' Explicit and inherited rules are both read, with identities resolved as account
            ' names, so the loop can remove them.
            Dim rules As AuthorizationRuleCollection = registrySecurity.GetAccessRules(True, True, GetType(System.Security.Principal.NTAccount))

            For Each rule As RegistryAccessRule In rules

                registrySecurity.RemoveAccessRule(rule)
            Next


            ' set permissions
            registrySecurity.AddAccessRule(New RegistryAccessRule(domainName & "\" & userName, CType(FileSystemRights.FullControl, RegistryRights), AccessControlType.Allow))

            ' Added after the removal loop, so these two rules end up as the key's only access
            ' rules.
            registrySecurity.AddAccessRule(New RegistryAccessRule("Authenticated Users", RegistryRights.Delete, AccessControlType.Allow))

            registrySecurity.SetOwner(New System.Security.Principal.NTAccount(domainName, userName))

            key.SetAccessControl(registrySecurity)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the text before the first occurrence of search; for example, LeftOf("name=value",
    ''' "=") gives "name". When search is absent, IndexOf gives -1, Substring throws, and s is
    ''' returned whole.
    ''' </summary>
    Public Function LeftOf(ByVal s As String, ByVal search As String) As String
        Try
            Return s.Substring(0, s.IndexOf(search))
        Catch ex As Exception
            Return s
        End Try
    End Function
    ''' <summary>
    ''' Returns the text after the first occurrence of search; for example, RightOf("name=value",
    ''' "=") starts at 4 + 1 and gives "value". Any exception, such as a Nothing argument, returns s
    ''' unchanged.
    ''' </summary>
    Public Function RightOf(ByVal s As String, ByVal search As String) As String
        Try
            Return s.Substring(s.IndexOf(search) + search.Length)
        Catch ex As Exception
            Return s
        End Try
    End Function
End Module
