' Wraps the shared connection Con to read tables, read single values and run non-query commands,
' then uses these helpers to apply versioned database updates. Each helper sets the wait cursor,
' runs its command, and in Finally closes Con and restores the cursor. SQL errors are shown in a
' message box and turned into return values: Nothing, or -100 from ExecuteNonQuery, which DBUpdate
' tests to stop. Option Compare Text makes string comparisons here, such as the empty-query
' checks, case-insensitive.
Option Compare Text

Partial Module Database
    Partial Friend Structure Run
        ''' <summary>
        ''' Fills a DataTable from the query's reader on Con. It returns Nothing both for an empty
        ''' result and for a SqlException, so callers cannot tell the two apart.
        ''' </summary>
        Friend Shared Function LoadData(query As String) As DataTable
            Dim Reader As SqlClient.SqlDataReader
            Try
                MouseWait()
                Using Cmd As New SqlClient.SqlCommand(query, Con)
                    Reader = Cmd.ExecuteReader
                End Using
                If Reader.HasRows Then
                    Dim result As New DataTable
                    result.Load(Reader)
                    Return result
                Else
                    Return Nothing
                End If
            Catch ex As SqlClient.SqlException
                MsgBox("خطایی در روند مشاهده اطلاعات به وجود آمده است" & vbCrLf &
                       "اطلاعات قابل مشاهده نیست" & vbCrLf &
                       ex.Message, vbCritical, ex.Number)
                Return Nothing
            Finally
                If Con.State <> ConnectionState.Closed Then Con.Close()
                MouseUnWait()
            End Try
        End Function

        ''' <summary>
        ''' Executes a Transact-SQL statement against a connection and returns the first column of the first row in the result set returned by the query. Extra colums or rows are ignored.
        ''' </summary>
        ''' <param name="query"></param>
        ''' <returns></returns>
        Friend Shared Function ExecuteScalar(query As String) As Object
            Try
                MouseWait()
                ' When CYear is False, Con is repointed to cnnAccounting, so this call and any
                ' later helper that uses Con work against that connection.
                If Not CYear Then Con = cnnAccounting
                Cmd = New SqlClient.SqlCommand(query, Con)
                If Con.State <> ConnectionState.Open Then Con.Open()
                Dim result = Cmd.ExecuteScalar
                Con.Close()
                Return result
            Catch ex As SqlClient.SqlException
                ' Error number 15023 gives no message: the command and cnnAccounting are disposed,
                ' all connection pools are cleared, and Nothing is returned.
                If ex.Number = 15023 Then
                    Cmd.Dispose()
                    cnnAccounting.Close()
                    cnnAccounting.Dispose()
                    SqlClient.SqlConnection.ClearAllPools()
                    Return Nothing
                End If
                ' After this message the function falls through without a Return, so it yields
                ' Nothing, the default for Object.
                MsgBox("خطایی در تراکنش شما رخ داده است" & vbCrLf &
                       ex.Message, vbCritical, "DB Error No: " & ex.Number)
            Finally
                If Con.State <> ConnectionState.Closed Then Con.Close()
                MouseUnWait()
            End Try
        End Function

        ''' <summary>
        ''' Unlike ExecuteScalar, it opens Con without checking its state and never switches to
        ''' cnnAccounting.
        ''' </summary>
        Friend Shared Function ExecuteNonQuery(query As String) As Integer
            Try
                MouseWait()
                Cmd = New SqlClient.SqlCommand(query, Con)
                Con.Open()
                Dim result = Cmd.ExecuteNonQuery
                Con.Close()
                Return result
            Catch ex As SqlClient.SqlException
                If ex.Number = 15023 Then
                    Cmd.Dispose()
                    cnnAccounting.Close()
                    cnnAccounting.Dispose()
                    SqlClient.SqlConnection.ClearAllPools()
                    ' Returning Nothing from an Integer function yields 0. Error 15023 therefore
                    ' reads as zero rows affected, not as the -100 marker.
                    Return Nothing
                End If
                MsgBox("خطایی در تراکنش شما رخ داده است" & vbCrLf &
                       ex.Message, vbCritical, "DB Error No: " & ex.Number)

                Return -100
            Finally
                If Con.State <> ConnectionState.Closed Then Con.Close()
                MouseUnWait()
            End Try
        End Function

        ''' <summary>
        ''' Runs a check query and, if the update is due, runs structure statements, then a data
        ''' correction, then a versionCtrl log insert. Each step runs only if the earlier ones did
        ''' not fail. Returns True if the update was already applied or completes, and False if it
        ''' is declined or any step fails.
        ''' </summary>
        Friend Shared Function DBUpdate(versionNo As String, versionDesc As String,
                                            checkQuery As String, modifyDBQuery As String, correctDataQuery As String,
                                           Optional updateWithoutAsk As Boolean = False) As Boolean
            ' An empty check query, or the unformatted GlobalVersionCheck template itself, is
            ' replaced by the template filled with versionNo.
            If checkQuery = UpdateQueries.GlobalVersionCheck Or
            String.IsNullOrEmpty(checkQuery) Then checkQuery = String.Format(UpdateQueries.GlobalVersionCheck, versionNo)
            Dim RunStep = ""

            Try
                ' A result of 0 means the update still has to run. A Nothing result means the
                ' check could not be read, so no update is run.
                Dim checkResult = ExecuteScalar(checkQuery)
                If checkResult Is Nothing Then Return False
                If checkResult = 0 Then
                    If Not updateWithoutAsk Then
                        ' vbDefaultButton2 makes No the default answer, and vbMsgBoxRight right-aligns
                        ' the Persian text.
                        If MsgBox("نسخه نرم افزار بالاتر از نسخه پایگاه داده می باشد و جهت کارکرد صحیح نرم افزار می بایست بروزرسانی انجام گردد" & vbCrLf &
                                  vbCrLf &
                                  "بروزرسانی پایگاه داده انجام پذیرد؟" & vbCrLf &
                                  vbCrLf &
                                  ":شرح بروز رسانی" & vbCrLf &
                                  versionDesc,
                                  vbMsgBoxRight + vbCritical + vbQuestion + vbYesNo + vbDefaultButton2,
                                  "حسابداری فارس") = MsgBoxResult.No Then Return False
                    End If

                    '1 - Structure Update
                    RunStep = "Structure Update"
                    Dim Res = 0
                    If modifyDBQuery <> "" Then
                        ' Statements are split on ^ and run in order, and once one returns -100
                        ' the rest are skipped. For A^B^C with B failing, C never runs and False
                        ' is returned.
                        For Each item In modifyDBQuery.Split("^")
                            If Res <> -100 Then Res = ExecuteNonQuery(item)
                        Next
                    End If
                    If Res = -100 Then Return False

                    '2 - Data Modification
                    RunStep = "Data Modification"
                    Dim Res2 = False
                    ' Any non-negative count is success, so zero rows (or error 15023) still
                    ' proceeds to the log step. A -100 skips the log and reaches the final Return
                    ' False.
                    If correctDataQuery <> "" Then Res2 = ExecuteNonQuery(correctDataQuery) >= 0
                    If correctDataQuery = "" Or Res2 Then
                        '3 - Log Update
                        RunStep = "Log Update"
                        ' Quotes in versionNo and versionDesc are doubled to stay inside the SQL
                        ' literals. The en-US culture keeps the timestamp format independent of
                        ' the machine locale.
                        Dim Query = String.Format("INSERT INTO versionCtrl VALUES('{0}','{1}','{2}','{3}')",
                                     Date.Now.ToString(New Globalization.CultureInfo("en-US")),
                                     Replace(versionNo, "'", "''"),
                                     My.Application.Info.Version,
                                     Replace(versionDesc, "'", "''"))
                        Dim logRes = ExecuteNonQuery(Query)
                        ' Zero inserted rows is treated as a failure, just as -100 is.
                        If logRes = -100 OrElse logRes = 0 Then Return False

                        MsgBox($"بروز رسانی ساختار نرم افزار [{versionDesc}] با موفقیت انجام شد",
               vbInformation,
               "حسابداری فارس")
                        Return True
                    End If
                Else
                    Return True
                End If
            Catch ex As SqlClient.SqlException
                ' The title includes RunStep, the last stage reached, to show where the update
                ' stopped.
                MsgBox("خطایی در بروز رسانی برنامه رخ داده است" & vbCrLf &
                        ex.Message,
                       vbCritical,
                       "DB Update Error:" & ex.Number & " : " & RunStep)
            End Try
            Return False
        End Function
    End Structure

End Module
