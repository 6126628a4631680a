''' <summary>
''' Manages web user accounts stored in the Users table reached through DalvirixUsersConnection:
''' registration, login, emailing the stored password, and saving and reading per-user column
''' layouts. LoginUser is the step that fills DalvirixGlobals.Current with the account number, user
''' row, language, region and units, and GetCustomColumns reads the Users row by that account
''' number, so it depends on a prior login. Errors come back through a ByRef strError that is empty
''' on success, and user-facing messages are looked up with DalvirixTextTranslations.GetText. The
''' Save methods write through the current user's CustomerInformationField, while GetCustomColumns
''' queries the Users columns of the same names directly and parses them as JSON.
''' </summary>
Public Class DalvirixWebUsers

    ''' <summary>
    ''' Returns the new UserAcctNumber, or 0 when the lookup fails or the email already exists, with
    ''' strError explaining why.
    ''' </summary>
    Public Shared Function CreateNewUser(strEmail As String, strPassword As String, strFirstName As String, strLastName As String, intRegion As DalvirixRegion, intLanguage As DalvirixLanguage, ByRef strError As String) As Integer
        'Verify e-mail address does not already exist in database - if so - throw error
        Dim intUserAcctNumber As Integer
        Dim strSql As String = String.Empty

        strSql = "SELECT UserAcctNumber FROM Users WHERE CustomerEmail = " & Types.SwString.StrSql(strEmail)
        intUserAcctNumber = DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteScalarInteger(strSql, strError)
        If strError <> String.Empty Then Return 0
        ' Any account number above zero means an existing user has this email, so nothing is
        ' inserted and a translated message is returned.
        If intUserAcctNumber > 0 Then
            strError = DalvirixTextTranslations.GetText("errEmailAddressExists")
            Return 0
        End If

        'Create a record for this user in the Users table in the UsersDb database
        strSql = "INSERT INTO Users (CustomerEmail, Password, FirstName, LastName, CustomerContact, Region, Language, LoginCount, LastLoggedIn) " &
            "VALUES (" & Types.SwString.StrSqlParam(strEmail, False) & Types.SwString.StrSqlParam(strPassword, False) & Types.SwString.StrSqlParam(strFirstName, False) &
            Types.SwString.StrSqlParam(strLastName, False) & Types.SwString.StrSqlParam(strFirstName & " " & strLastName, False) &
            Types.SwString.StrSqlParam(intRegion.ToString(), False) & Types.SwString.StrSqlParam(intLanguage.ToString(), False) & Types.SwString.StrSqlParam(1, False) &
            Types.SwString.StrSqlParam(DateTime.Now, False, True) & "); SELECT @@IDENTITY"
        ' The INSERT and SELECT @@IDENTITY run as one batch, so the scalar result is the identity
        ' of the row just inserted; the new row starts with LoginCount 1 and LastLoggedIn set to
        ' the local time of this call.
        intUserAcctNumber = DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteScalarInteger(strSql, strError)

        Return intUserAcctNumber
    End Function

    ''' <summary>
    ''' Returns True only after the email is found, the password matches and the login counter
    ''' update succeeds; on any failure strError holds the reason.
    ''' </summary>
    Public Shared Function LoginUser(strEmail As String, strPassword As String, ByRef strError As String) As Boolean
        'Verify user & password
        Dim strSql As String = String.Empty
        Dim row As DataRow

        strSql = "SELECT * FROM Users WHERE CustomerEmail = " & Types.SwString.StrSql(strEmail)
        row = DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteDataRow(strSql, "Users", strError)

        If strError <> String.Empty Then
            Return False
        ElseIf row Is Nothing Then
            strError = DalvirixTextTranslations.GetText("errIncorrectEmailAddress")
            Return False
        ElseIf Aldenor.Data.SwDataRow.GetStringValue(row, "Password") <> strPassword Then
            strError = DalvirixTextTranslations.GetText("errIncorrectPassword")
            Return False
        Else
            'Get the customer information from the Users database
            With DalvirixGlobals.Current
                ' A missing UserAcctNumber becomes 0, which later queries such as GetCustomColumns
                ' would use as the account key.
                .UserAcctNumber = Aldenor.Data.SwDataRow.GetIntegerValue(row, "UserAcctNumber", 0)
                .UserDataRow = row

                ' Language comes from the row with EN as fallback, region from
                ' CustomerInformationField with EU as fallback, and units are loaded only after
                ' both are set on the same globals object.
                .Language = SwEnum.Parse(Of DalvirixLanguage)(Aldenor.Data.SwDataRow.GetStringValue(row, "Language"), DalvirixLanguage.EN)
                .Region = SwEnum.Parse(Of DalvirixRegion)(.CustomerInformationField("Region"), DalvirixRegion.EU)
                .Units.LoadUnitsForWeb(DalvirixGlobals.Current)

                'Record that the user logged in
                strSql = "UPDATE Users SET LoginCount = LoginCount + 1, LastLoggedIn = GetDate() WHERE UserAcctNumber =  " & .UserAcctNumber
                ' If this update fails the method returns False, although the session globals
                ' above have already been filled.
                DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteNonQuery(strSql, strError)
                If strError <> String.Empty Then Return False
            End With

            Return True
        End If
    End Function

    ''' <summary>
    ''' Looks up the user by email, fills a language-specific template with the email, stored
    ''' password and admin contact, and sends it from strEmailFrom; returns True only when SendMail
    ''' reports no error.
    ''' </summary>
    Public Shared Function EmailPasswordToUser(strEmail As String, strAdminContact As String, strEmailFrom As String, ByRef strError As String) As Boolean
        'Verify user
        Dim strSql As String = String.Empty
        Dim row As DataRow

        strSql = "SELECT * FROM Users WHERE CustomerEmail = " & Types.SwString.StrSql(strEmail)
        row = DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteDataRow(strSql, "Users", strError)

        If strError <> String.Empty Then
            Return False
        ElseIf row Is Nothing Then
            strError = "Unable to find user with e-mail address '" & strEmail & "'"
            Return False
        Else
            'Get body of email from .txt file
            Dim strBodyTextFile As String = System.Web.HttpContext.Current.Server.MapPath("Resources\EmailBody-PasswordRecoveryText-" & DalvirixGlobals.Current.Language.ToString & ".txt")
            Dim strEmailBody As String = IO.SwFile.FileReadAll(strBodyTextFile, strError)
            ' A read error and an empty file are treated alike, and the read error text is
            ' replaced by this message.
            If strEmailBody.Length = 0 Then
                strError = "Unable to find e-mail message body."
                Return False
            End If

            'Substitute variables in body of e-mail
            strEmailBody = strEmailBody.Replace("[EmailAddress]", strEmail)
            strEmailBody = strEmailBody.Replace("[Password]", Aldenor.Data.SwDataRow.GetStringValue(row, "Password"))
            strEmailBody = strEmailBody.Replace("[AdminContact]", strAdminContact)

            'Send e-mail to user at their email address specified in the Users database
            Using message As New System.Net.Mail.MailMessage(strEmailFrom, strEmail, "Your Dalvirix Password", strEmailBody)
                ' SendMail reports failure as returned text, so an empty string here means the
                ' message was handed off.
                strError = Aldenor.Net.SwMail.SendMail(message, String.Empty)
            End Using
            If strError <> String.Empty Then
                Return False
            Else
                Return True
            End If

        End If
    End Function

    ''' <summary>
    ''' These three settings go through CustomerInformationField of the logged-in user;
    ''' GetCustomColumns later reads the first two as JSON arrays of per-table objects.
    ''' </summary>
    Public Shared Sub SaveCustomScheduleColumns(strCustomScheduleColumns As String)
        DalvirixGlobals.Current.CustomerInformationField("CustomScheduleColumns") = strCustomScheduleColumns
    End Sub

    Public Shared Sub SaveDisplayOrderColumns(strDisplayOrderColumns As String)
        DalvirixGlobals.Current.CustomerInformationField("DisplayOrderColumns") = strDisplayOrderColumns
    End Sub

    Public Shared Sub SaveDoNotShow(strDoNotShowList As String)
        DalvirixGlobals.Current.CustomerInformationField("DoNotShow") = strDoNotShowList
    End Sub

    ''' <summary>
    ''' Returns the ids from the table's CustomScheduleColumns entry ordered by the DisplayOrder
    ''' values in DisplayOrderColumns; every failed query, empty JSON or missing table entry yields
    ''' an empty list.
    ''' </summary>
    Public Shared Function GetCustomColumns(intScheduleTableName As ScheduleTableName) As List(Of String)
        Dim strSql As String = String.Empty
        Dim strError As String = String.Empty
        Dim strCustomColumnsJSON As String

        'Deserialize columns ID and what they are actually referring to and in which order they should be displayed from the database
        strSql = "SELECT CustomScheduleColumns FROM Users WHERE UserAcctNumber = " & DalvirixGlobals.Current.UserAcctNumber
        strCustomColumnsJSON = DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteScalarString(strSql, strError, "")
        If strError <> String.Empty Then Return New List(Of String)
        Dim jsoCustomColumns As Newtonsoft.Json.JavaScriptArray = Newtonsoft.Json.JavaScriptConvert.DeserializeObject(strCustomColumnsJSON)
        If jsoCustomColumns Is Nothing Then Return New List(Of String)

        'Find the columns for the requested table
        Dim obj As Newtonsoft.Json.JavaScriptObject = Nothing
        For Each item As Newtonsoft.Json.JavaScriptObject In jsoCustomColumns
            ' Entries are matched by comparing their TableName with the enum member name, and the
            ' first match wins.
            If item("TableName").ToString = intScheduleTableName.ToString Then
                obj = item
                Exit For
            End If
        Next
        If obj Is Nothing Then Return New List(Of String)

        'Deserialize columns ID and what they are actually referring to and in which order they should be displayed from the database
        strSql = "SELECT DisplayOrderColumns FROM Users WHERE UserAcctNumber = " & DalvirixGlobals.Current.UserAcctNumber
        Dim strDisplayOrderColumnsJSON As String = DalvirixGlobals.Current.DalvirixUsersConnection.ExecuteScalarString(strSql, strError, "")
        If strError <> String.Empty Then Return New List(Of String)
        Dim jsoDisplayOrder As Newtonsoft.Json.JavaScriptArray = Newtonsoft.Json.JavaScriptConvert.DeserializeObject(strDisplayOrderColumnsJSON)
        If jsoDisplayOrder Is Nothing Then Return New List(Of String)

        'Find the display order for the requested table
        Dim objDisplayOrder As Newtonsoft.Json.JavaScriptObject = Nothing
        For Each item As Newtonsoft.Json.JavaScriptObject In jsoDisplayOrder
            If item("TableName").ToString = intScheduleTableName.ToString Then
                objDisplayOrder = item
                Exit For
            End If
        Next
        If objDisplayOrder Is Nothing Then Return New List(Of String)

        Dim intCount As Integer = 0
        For Each thing As Newtonsoft.Json.JavaScriptObject In CType(objDisplayOrder("Columns"), Newtonsoft.Json.JavaScriptArray)
            intCount += 1
        Next

        ' Slot i receives the ColumnId whose DisplayOrder equals i; for entries {ColumnId "A",
        ' DisplayOrder 1} and {ColumnId "B", DisplayOrder 0}, slot 0 holds "B" and slot 1 holds
        ' "A", and unmatched slots stay Nothing.
        Dim aryDisplayOrder(intCount) As String

        For intDisplayIndex As Integer = 0 To intCount
            For Each thing As Newtonsoft.Json.JavaScriptObject In CType(objDisplayOrder("Columns"), Newtonsoft.Json.JavaScriptArray)
                If CInt(thing("DisplayOrder")) = intDisplayIndex Then aryDisplayOrder(intDisplayIndex) = thing("ColumnId").ToString
            Next
        Next

        Dim lstCustomOrderColumns As New List(Of String)
        ' Walks the slots in display order and adds each custom column id equal to the slot value,
        ' so ids missing from either JSON list are left out of the result.
        For intOuterLoop As Integer = 0 To intCount
            For Each thing As String In CType(obj("Columns"), Newtonsoft.Json.JavaScriptArray)
                If thing = aryDisplayOrder(intOuterLoop) Then
                    lstCustomOrderColumns.Add(thing)
                End If
            Next
        Next

        Return lstCustomOrderColumns
    End Function
End Class
