' Starts and stops the form's background workers for formula evaluation, spreadsheet reading, live
' rates, auto-reply and SMS posting, and opens the settings and mapping windows from the menus.
' Each start handler clears a shared global flag, copies its delay from a text box, creates a
' worker object and runs one of its methods on a new thread, then swaps which of its start and
' stop buttons is enabled. Stop handlers set that flag back to True and drop the worker reference
' without joining the thread. The formula, excel and live stop handlers also save gSMSCounter into
' today's smscount row. When they find every other source worker already stopped, they also shut
' down the send, alert, auto-reply and post services, but refuse while any of those still has its
' start button disabled.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''Module for stopping Formula
    Private Sub cmdstopformula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopformula.Click
        ' Saves the counter for today's date before any check, so the row is updated even when the
        ' stop is refused by the message box further down.
        com1 = New OleDb.OleDbCommand("update smscount set [counter]=" & gSMSCounter & " where entrydate=? ", con)
        com1.Parameters.AddWithValue("?", Now.Date)
        com1.ExecuteNonQuery()
        ' True only when the extract, web, excel and live start buttons are all enabled, which
        ' leaves the formula worker as the last running source; otherwise the Else branch stops
        ' just the formula worker.
        If (cmdstartextract.Enabled = True) And (cmdstartweb.Enabled = True) And (cmdstartexcel.Enabled = True) And (cmdstartlive.Enabled = True) Then
            ' Builds a comma-separated list of services whose start button is disabled. With send
            ' and post running it becomes " Stop Sending Server , Stop Post SMS ", and the message
            ' reads "Please Stop Sending Server , Stop Post SMS First and then click on Stop
            ' Extract".
            error_mes = ""
            If cmdstartsend.Enabled = False Then
                error_mes = " Stop Sending Server "
            End If
            If cmdstartalert.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop Alert Server "
                Else
                    error_mes = " Stop Alert Server "
                End If
            End If
            If cmdstartautoreply.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop AutoReply "
                Else
                    error_mes = " Stop AutoReply "
                End If
            End If
            If cmdstartpost.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop Post SMS "
                Else
                    error_mes = " Stop Post SMS "
                End If
            End If
            ' Any listed service cancels the whole stop: the formula worker keeps its flag and
            ' buttons, though the counter has already been written above.
            If error_mes <> "" Then
                MsgBox("Please" & error_mes & "First and then click on Stop Extract", , "Stop Error")
                Exit Sub
            End If
            ' Sets all six gflag values plus gauto, gpost and glive to True at once, the same
            ' values each worker's own stop handler assigns.
            gflag6 = True
            gflag5 = True
            gflag4 = True
            gflag2 = True
            gflag3 = True
            gflag1 = True
            gauto = True
            gpost = True
            glive = True
            txtfdelay.Enabled = True
            cmdstartformula.Enabled = True
            cmdstopformula.Enabled = False
            ' Both the start and stop buttons of send, alert, auto-reply and post are disabled, so
            ' none of those services can be started from here until something else re-enables
            ' them.
            cmdstartsend.Enabled = False
            cmdstopsend.Enabled = False
            cmdstartalert.Enabled = False
            cmdstopalert.Enabled = False
            cmdstartautoreply.Enabled = False
            cmdstopautoreply.Enabled = False
            cmdstartpost.Enabled = False
            cmdstoppost.Enabled = False
            ' Clearing C_Formula does not end thr_f, because the thread's delegate still holds its
            ' own reference to the worker object.
            C_Formula = Nothing
        Else
            ' Other source workers are still marked running, so only this worker's flag, delay box
            ' and buttons are reset and the other services are left alone.
            gflag5 = True
            txtfdelay.Enabled = True
            cmdstartformula.Enabled = True
            cmdstopformula.Enabled = False
            C_Formula = Nothing
        End If
    End Sub

    Private Sub cmdstartformula_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartformula.Click
        ' The flag is cleared before the thread is created, so it is already False when
        ' Evaluate_Formula begins; only the stop handler sets it True again.
        gflag5 = False
        gFDelay = txtfdelay.Text
        txtfdelay.Enabled = False
        C_Formula = New FormulaUpdate
        ' thr_f is overwritten on each start without waiting for any earlier thread, and the work
        ' runs off the UI thread.
        thr_f = New System.Threading.Thread(AddressOf C_Formula.Evaluate_Formula)
        thr_f.Start()
        cmdstartformula.Enabled = False
        cmdstopformula.Enabled = True
        Check()
    End Sub
    ''''Ends here*********************


    Private Sub mnucligroup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnucligroup.Click
        ' Each menu handler creates a fresh window on every click and shows it modelessly,
        ' replacing whatever instance the form field held before.
        ClientGroup = New frmClient2Group
        ClientGroup.Show()
    End Sub

    Private Sub mnugrpclient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugrpclient.Click
        GroupClient = New frmGroup2Client
        GroupClient.Show()
    End Sub

    Private Sub mnutemplate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnutemplate.Click
        Template = New frmTemplate
        Template.Show()
    End Sub

    ''' <summary>
    ''' Stopping auto-reply touches only its own flag, buttons and object reference; it saves no
    ''' counter and checks no other service.
    ''' </summary>
    Private Sub cmdstopautoreply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopautoreply.Click
        gauto = True
        cmdstartautoreply.Enabled = True
        cmdstopautoreply.Enabled = False
        C_AutoReply = Nothing
    End Sub

    Private Sub cmdstartautoreply_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartautoreply.Click
        gauto = False
        C_AutoReply = New AutoReplyClass
        ' CheckFolder runs on its own thread; unlike the formula, excel and live start handlers,
        ' this one reads no delay box and does not call Check().
        thr_auto = New System.Threading.Thread(AddressOf C_AutoReply.CheckFolder)
        thr_auto.Start()
        cmdstartautoreply.Enabled = False
        cmdstopautoreply.Enabled = True
    End Sub

    Private Sub mnuodinstop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuodinstop.Click
        OdinStop = New frmOdinStopSetting
        OdinStop.Show()
    End Sub

    Private Sub mnusmscount_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusmscount.Click
        DailySMSCount = New frmSMSCount
        DailySMSCount.Show()
    End Sub

    Private Sub cmbgroup_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbgroup.TextChanged
        ' Both helpers run on every text change of the combo, AutoCompleteCombo first and
        ' RefreshSMS after it.
        AutoCompleteCombo(sender)
        RefreshSMS()
    End Sub

    Private Sub mnuselectodin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuselectodin.Click
        SelOdin = New frmSelectOdin
        SelOdin.Show()
    End Sub

    Private Sub mnubuyselltips_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnubuyselltips.Click
        BuySellExit = New frmBuySellExit
        BuySellExit.Show()
    End Sub

    Private Sub mnuexcelsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexcelsetting.Click
        ExcelSetting = New frmExcelSetting
        ExcelSetting.Show()
    End Sub

    Private Sub mnuexcelitem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuexcelitem.Click
        ExcelScript = New frmExcelItem
        ExcelScript.Show()
    End Sub

    Private Sub cmdstopexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstopexcel.Click
        ' Same counter save as the formula stop handler, run before the shutdown gate below.
        com1 = New OleDb.OleDbCommand("update smscount set [counter]=" & gSMSCounter & " where entrydate=? ", con)
        com1.Parameters.AddWithValue("?", Now.Date)
        com1.ExecuteNonQuery()
        ' Here the gate requires the web, formula, extract and live start buttons to be enabled,
        ' making the excel worker the last running source.
        If (cmdstartweb.Enabled = True And cmdstartformula.Enabled = True) And (cmdstartextract.Enabled = True) And (cmdstartlive.Enabled = True) Then
            error_mes = ""
            If cmdstartsend.Enabled = False Then
                error_mes = " Stop Sending Server "
            End If
            If cmdstartalert.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop Alert Server "
                Else
                    error_mes = " Stop Alert Server "
                End If
            End If
            If cmdstartautoreply.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop AutoReply "
                Else
                    error_mes = " Stop AutoReply "
                End If
            End If
            If cmdstartpost.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop Post SMS "
                Else
                    error_mes = " Stop Post SMS "
                End If
            End If
            If error_mes <> "" Then
                MsgBox("Please" & error_mes & "First and then click on Stop Extract", , "Stop Error")
                Exit Sub
            End If
            ' The same full flag reset as the formula handler, in a different order; the order has
            ' no effect because all are set True.
            gflag1 = True
            gflag2 = True
            gflag3 = True
            gflag5 = True
            gflag4 = True
            gflag6 = True
            gauto = True
            gpost = True
            glive = True
            txtedelay.Enabled = True
            cmdstartexcel.Enabled = True
            cmdstopexcel.Enabled = False
            cmdstartsend.Enabled = False
            cmdstopsend.Enabled = False
            cmdstartalert.Enabled = False
            cmdstopalert.Enabled = False
            cmdstartautoreply.Enabled = False
            cmdstopautoreply.Enabled = False
            cmdstartpost.Enabled = False
            cmdstoppost.Enabled = False
            C_Excel = Nothing
        Else
            ' Only gflag6 is reset, the flag that cmdstartexcel_Click clears before starting
            ' ReadExcel.
            gflag6 = True
            txtedelay.Enabled = True
            cmdstartexcel.Enabled = True
            cmdstopexcel.Enabled = False
            C_Excel = Nothing
        End If
    End Sub

    Private Sub cmdstartexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartexcel.Click
        gflag6 = False
        ' Copied from the box without scaling, like gFDelay; only the live handler multiplies its
        ' delay by 1000.
        gEDelay = txtedelay.Text
        txtedelay.Enabled = False
        C_Excel = New ExcelUpdate
        ' ReadExcel runs on a new thread stored in thr_ex, which is replaced on each start without
        ' waiting for an earlier thread.
        thr_ex = New System.Threading.Thread(AddressOf C_Excel.ReadExcel)
        thr_ex.Start()
        cmdstartexcel.Enabled = False
        cmdstopexcel.Enabled = True
        Check()
    End Sub

    Private Sub mnuautorepset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuautorepset.Click
        AutoReplySetting = New frmAutoReplySetting
        AutoReplySetting.Show()
    End Sub

    Private Sub mnumisscligr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumisscligr.Click
        MissClientGroup = New frmMissedClient2Group
        MissClientGroup.Show()
    End Sub

    Private Sub mnumissgrcli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnumissgrcli.Click
        MissGroupClient = New frmMissedGroup2Client
        MissGroupClient.Show()
    End Sub

    Private Sub mnusmspost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnusmspost.Click
        PostSMS = New frmSMSPost
        PostSMS.Show()
    End Sub

    Private Sub cmdstoppost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstoppost.Click
        ' Like the auto-reply stop, this resets only the post flag, its two buttons and the worker
        ' reference.
        gpost = True
        cmdstartpost.Enabled = True
        cmdstoppost.Enabled = False
        C_PostOnServer = Nothing
    End Sub

    Private Sub cmdstartpost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartpost.Click
        gpost = False
        C_PostOnServer = New PostSMSOnServer
        ' ReadGroupSMS starts on its own thread, and unlike the source workers this start handler
        ' does not call Check().
        thr_post = New System.Threading.Thread(AddressOf C_PostOnServer.ReadGroupSMS)
        thr_post.Start()
        cmdstartpost.Enabled = False
        cmdstoppost.Enabled = True
    End Sub

    Private Sub mnugroupscrsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugroupscrsetting.Click
        GroupScrSetting = New frmGroupwiseScriptSetting
        GroupScrSetting.Show()
    End Sub

    Private Sub mnugrouptextsetting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnugrouptextsetting.Click
        GroupTextSetting = New frmGroupwiseTextSetting
        GroupTextSetting.Show()
    End Sub

    Private Sub cmdstoplive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstoplive.Click
        ' Same counter save as the other source stop handlers, made before the shutdown gate.
        com1 = New OleDb.OleDbCommand("update smscount set [counter]=" & gSMSCounter & " where entrydate=? ", con)
        com1.Parameters.AddWithValue("?", Now.Date)
        com1.ExecuteNonQuery()
        ' The gate needs the web, formula, extract and excel start buttons enabled, making the
        ' live worker the last running source.
        If (cmdstartweb.Enabled = True And cmdstartformula.Enabled = True) And (cmdstartextract.Enabled = True) And (cmdstartexcel.Enabled = True) Then
            error_mes = ""
            If cmdstartsend.Enabled = False Then
                error_mes = " Stop Sending Server "
            End If
            If cmdstartalert.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop Alert Server "
                Else
                    error_mes = " Stop Alert Server "
                End If
            End If
            If cmdstartautoreply.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop AutoReply "
                Else
                    error_mes = " Stop AutoReply "
                End If
            End If
            If cmdstartpost.Enabled = False Then
                If error_mes <> "" Then
                    error_mes = error_mes + ", Stop Post SMS "
                Else
                    error_mes = " Stop Post SMS "
                End If
            End If
            If error_mes <> "" Then
                MsgBox("Please" & error_mes & "First and then click on Stop Extract", , "Stop Error")
                Exit Sub
            End If
            gflag1 = True
            gflag2 = True
            gflag3 = True
            gflag5 = True
            gflag4 = True
            gflag6 = True
            gauto = True
            gpost = True
            glive = True
            ' Only the live stop handler turns off Timer2, and only in its full shutdown; its Else
            ' branch and the other stop handlers leave the timer as it is.
            Timer2.Enabled = False
            txturl.Enabled = True
            txtbdelay.Enabled = True
            cmdstartlive.Enabled = True
            cmdstoplive.Enabled = False
            cmdstartsend.Enabled = False
            cmdstopsend.Enabled = False
            cmdstartalert.Enabled = False
            cmdstopalert.Enabled = False
            cmdstartautoreply.Enabled = False
            cmdstopautoreply.Enabled = False
            cmdstartpost.Enabled = False
            cmdstoppost.Enabled = False
            C_Live = Nothing
        Else
            ' In this Else branch glive is the flag reset, while the formula and excel Else
            ' branches reset gflag5 and gflag6.
            txturl.Enabled = True
            txtbdelay.Enabled = True
            glive = True
            cmdstartlive.Enabled = True
            cmdstoplive.Enabled = False
            C_Live = Nothing
        End If
    End Sub

    Private Sub cmdstartlive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdstartlive.Click
        glive = False
        ' The entry is scaled by 1000, so typing 5 stores 5000; the formula and excel delays are
        ' copied unscaled.
        gLDelay = txtbdelay.Text * 1000
        ' The URL is read once at start, and both boxes stay locked until a stop handler
        ' re-enables them.
        LiveRateUrl = txturl.Text
        txturl.Enabled = False
        txtbdelay.Enabled = False
        C_Live = New LiveRatesClass
        ' ReadURL runs on a new thread held in thr_b, replaced on each start like the other worker
        ' threads.
        thr_b = New System.Threading.Thread(AddressOf C_Live.ReadURL)
        thr_b.Start()
        cmdstartlive.Enabled = False
        cmdstoplive.Enabled = True
        Check()
    End Sub

    Private Sub ClientManagementAutoReplyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClientManagementAutoReplyToolStripMenuItem.Click
        ClientMasterAutoReply = New frmClientAutoReply
        ClientMasterAutoReply.Show()
    End Sub

    Private Sub AutoReplySettingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoReplySettingsToolStripMenuItem.Click
        ' Opens the same form type as mnuautorepset_Click but keeps it in a different field,
        ' AutoReplySettings, so the two menu items track separate instances.
        AutoReplySettings = New frmAutoReplySetting
        AutoReplySettings.Show()
    End Sub

    Private Sub AssignValidityToAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AssignValidityToAllToolStripMenuItem.Click
        AssignCredit = New frmAssignCredit
        AssignCredit.Show()
    End Sub

    Private Sub HTTPPortToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HTTPPortToolStripMenuItem.Click
        HttpSettings = New frmHttpSettings()
        HttpSettings.Show()
    End Sub

    Private Sub mnuggateway_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuggateway.Click
        Settings1 = New frmGroupSettings
        Settings1.Show()
    End Sub

End Class
