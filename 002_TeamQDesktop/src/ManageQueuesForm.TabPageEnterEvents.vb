' Runs setup work when the user enters the custom input, queue dialog, queue phrases or standard
' input tab page. Each handler shows a wait cursor and calls a create method whose Boolean result
' decides whether the rest of the setup runs. When it runs, it initializes, filters, enables and
' adjusts that tab's controls in a fixed order. The cursor returns to the default on both the
' normal and the error path, and any exception is shown in a modal error box instead of leaving
' the event. The phrase catalog tab's handler does nothing.
Option Explicit On


Imports BELNETIA.TeamQClient
Imports WMPLib

Partial Public Class ManageQueuesForm
    Inherits System.Windows.Forms.Form

    Private Sub TabPageCustomInput_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageCustomInput.Enter

        ' An exception from any create, initialize, filter or adjust call lands in the Catch
        ' below, so the form stays open and shows only the exception message.
        Try

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Windows.Forms.Cursor.Show()

            ' When the create call returns False, none of the setup below runs and only the cursor
            ' reset follows.
            If prvCreateCustomInputControls() Then

                prvInitializeUser0InputControls()
                prvInitializeUser1InputControls()

                ' The menu item filter is set after both users' controls are initialized and
                ' before the controls are enabled.
                prvSetUser1MenuItemsFilter()
                prvEnableCustomInputControls(True)
                ' The adjust calls come last, after creation, initialization and enabling, so they
                ' act on controls in their final enabled state.
                prvAdjustUser0InputControls()
                prvAdjustUser1InputControls()

            End If

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

        Catch ex As Exception

            ' The cursor is reset here as well, because a throw above skips the reset at the end
            ' of the Try block.
            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub TabPagePhraseCatalog_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPagePhraseCatalog.Enter

    End Sub

    Private Sub TabPageQueueDialog_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageQueueDialog.Enter

        Try

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Windows.Forms.Cursor.Show()

            If prvCreateQueueDialogInputControls() Then

                prvInitializeQueueDialogControls()

                ' Both menu filters are set before enabling and before the adjust calls below,
                ' which include the initial and holding menu adjustments.
                prvSetInitialMenuMenuItemsFilter()
                prvSetHoldingMenuMenuItemsFilter()

                prvEnableQueueDialogControls(True)

                prvAdjustGreetingPhraseControls()
                prvAdjustNoticePhraseControls()
                prvAdjustHoldingMenuControls()
                prvAdjustInitialMenuControls()
                prvAdjustMenuItemsControls()
                prvAdjustMaxWaitActionControls()
                prvAdjustMaxCallsActionControls()
                prvAdjustNoAgentsActionControls()
                prvAdjustPromptIntervalControls()

            End If

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

        Catch ex As Exception

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub TabPageQueuePhrases_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageQueuePhrases.Enter

        Try

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Windows.Forms.Cursor.Show()

            If prvCreateQueuePhrasesControls() Then

                prvInitializePhrasesControls()
                ' This tab has no filter or adjust step; it only initializes the phrase controls
                ' and enables the speech settings controls.
                prvEnableSpeechSettingsControls(True)

            End If

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

        Catch ex As Exception

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub TabPageStandardInput_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabPageStandardInput.Enter

        Try

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Windows.Forms.Cursor.Show()

            If prvCreateStandardInputControls() Then

                ' The three input groups are initialized first, then the selection menu filter is
                ' set, and the groups are adjusted in the same order after enabling.
                prvInitializeCallbackNumberInputControls()
                prvInitializeIdentificationInputControls()
                prvInitializeSelectionInputControls()

                prvSetSelectionMenuItemsFilter()
                prvEnableStandardInputControls(True)

                prvAdjustCallbackNumberInputControls()
                prvAdjustIdentificationInputControls()
                prvAdjustSelectionInputControls()

            End If

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

        Catch ex As Exception

            Windows.Forms.Cursor.Hide()
            Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            Windows.Forms.Cursor.Show()

            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

End Class
