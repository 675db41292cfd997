Option Strict Off
Option Explicit On

Imports System.Math
Imports VB = Microsoft.VisualBasic

Imports DalroTia
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Net.Mail
Imports BravaRen

Partial Module ObdeFenMain


    ''' <summary>
    ''' Maps a row number of the saved-quotes list to that row's user label, taking it from
    ''' whichever quotes form matches the current font mode. Valid rows are 0 to 26, giving 27
    ''' labels per form. Adding a row means adding a matching label and Case to both forms and both
    ''' branches.
    ''' </summary>
    Private Function lblUserID(ByVal intIndex As Short) As System.Windows.Forms.Label
        ' The form picked here must already be assigned. Reading a label through a property that
        ' is still Nothing throws NullReferenceException, and nothing checks for that. Also,
        ' isLargeFonts has to stay unchanged between filling the list and reading it back, or the
        ' two calls address different forms.
        If isLargeFonts Then
            Select Case intIndex
                Case 26
                    ' Select Case tests intIndex against each constant from 26 downward and stops
                    ' at the first match. Every constant differs, so exactly one branch runs
                    ' whatever the order of the Case lines. With isLargeFonts True and intIndex 5,
                    ' the 21 tests from 26 to 6 fail and mfrmQuotesXL.lblUserID5 is returned.
                    Return mfrmQuotesXL.lblUserID26
                Case 25
                    ' Every path through both branches ends in a Return, so the function never
                    ' reaches its end without choosing a label member to read.
                    Return mfrmQuotesXL.lblUserID25
                Case 24
                    Return mfrmQuotesXL.lblUserID24
                Case 23
                    Return mfrmQuotesXL.lblUserID23
                Case 22
                    Return mfrmQuotesXL.lblUserID22
                Case 21
                    Return mfrmQuotesXL.lblUserID21
                Case 20
                    Return mfrmQuotesXL.lblUserID20
                Case 19
                    Return mfrmQuotesXL.lblUserID19
                Case 18
                    Return mfrmQuotesXL.lblUserID18
                Case 17
                    Return mfrmQuotesXL.lblUserID17
                Case 16
                    Return mfrmQuotesXL.lblUserID16
                Case 15
                    Return mfrmQuotesXL.lblUserID15
                Case 14
                    Return mfrmQuotesXL.lblUserID14
                Case 13
                    Return mfrmQuotesXL.lblUserID13
                Case 12
                    Return mfrmQuotesXL.lblUserID12
                Case 11
                    Return mfrmQuotesXL.lblUserID11
                Case 10
                    Return mfrmQuotesXL.lblUserID10
                Case 9
                    Return mfrmQuotesXL.lblUserID9
                Case 8
                    Return mfrmQuotesXL.lblUserID8
                Case 7
                    Return mfrmQuotesXL.lblUserID7
                Case 6
                    Return mfrmQuotesXL.lblUserID6
                Case 5
                    Return mfrmQuotesXL.lblUserID5
                Case 4
                    Return mfrmQuotesXL.lblUserID4
                Case 3
                    Return mfrmQuotesXL.lblUserID3
                Case 2
                    Return mfrmQuotesXL.lblUserID2
                Case 1
                    ' The returned Label is the control held by the form, not a copy. A caller
                    ' that sets its Text changes what row 1 shows on the large-font form straight
                    ' away.
                    Return mfrmQuotesXL.lblUserID1
                ' Any index outside 1 to 26, including zero and negative values, falls through to
                ' the row 0 label instead of raising an error. A bad index therefore silently
                ' writes to the first row, so callers must range-check before calling if that
                ' matters.
                Case Else
                    Return mfrmQuotesXL.lblUserID0
            End Select
        Else
            ' This branch mirrors the large-font one exactly. Any case added to or removed from
            ' one branch has to be matched here.
            Select Case intIndex
                ' With isLargeFonts False and intIndex 26 the first Case matches, so
                ' mfrmQuotes.lblUserID26 comes back without the other cases being tested. A value
                ' of 27 fails all 26 tests and ends at the row 0 label.
                Case 26
                    ' The member is read through mfrmQuotes at the moment of the call and nothing
                    ' is cached here. If what mfrmQuotes refers to changes, the next call returns
                    ' the label of that form.
                    Return mfrmQuotes.lblUserID26
                Case 25
                    Return mfrmQuotes.lblUserID25
                Case 24
                    Return mfrmQuotes.lblUserID24
                Case 23
                    Return mfrmQuotes.lblUserID23
                Case 22
                    Return mfrmQuotes.lblUserID22
                Case 21
                    Return mfrmQuotes.lblUserID21
                Case 20
                    Return mfrmQuotes.lblUserID20
                Case 19
                    Return mfrmQuotes.lblUserID19
                Case 18
                    Return mfrmQuotes.lblUserID18
                Case 17
                    Return mfrmQuotes.lblUserID17
                Case 16
                    Return mfrmQuotes.lblUserID16
                Case 15
                    Return mfrmQuotes.lblUserID15
                Case 14
                    Return mfrmQuotes.lblUserID14
                Case 13
                    Return mfrmQuotes.lblUserID13
                Case 12
                    Return mfrmQuotes.lblUserID12
                Case 11
                    Return mfrmQuotes.lblUserID11
                Case 10
                    Return mfrmQuotes.lblUserID10
                Case 9
                    Return mfrmQuotes.lblUserID9
                Case 8
                    Return mfrmQuotes.lblUserID8
                Case 7
                    Return mfrmQuotes.lblUserID7
                Case 6
                    Return mfrmQuotes.lblUserID6
                Case 5
                    Return mfrmQuotes.lblUserID5
                Case 4
                    Return mfrmQuotes.lblUserID4
                Case 3
                    Return mfrmQuotes.lblUserID3
                Case 2
                    Return mfrmQuotes.lblUserID2
                Case 1
                    Return mfrmQuotes.lblUserID1
                ' Same fallback as the large-font branch: any index other than 1 to 26 returns the
                ' row 0 label of the normal form.
                Case Else
                    Return mfrmQuotes.lblUserID0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the creation-date label for a row, with the same 0 to 26 range, form choice and row
    ''' 0 fallback as lblUserID. The two branches must list the same cases, or a row works in one
    ''' font mode and lands on row 0 in the other.
    ''' </summary>
    Private Function lblCreated(ByVal intIndex As Short) As System.Windows.Forms.Label
        ' The flag is read on every call and no state is kept between calls. The form a
        ' created-date label comes from therefore depends only on isLargeFonts at that moment and
        ' on intIndex.
        If isLargeFonts Then
            ' intIndex is a Short, so the signature accepts any value from -32768 to 32767. For
            ' instance, 30 passes none of the 26 tests and yields mfrmQuotesXL.lblCreated0,
            ' exactly as 0 does.
            Select Case intIndex
                Case 26
                    ' Each name in these branches is read as a member of the form, so renaming or
                    ' removing a created-date label on either form stops the matching Case from
                    ' working until it is changed here too.
                    Return mfrmQuotesXL.lblCreated26
                Case 25
                    Return mfrmQuotesXL.lblCreated25
                Case 24
                    Return mfrmQuotesXL.lblCreated24
                Case 23
                    Return mfrmQuotesXL.lblCreated23
                Case 22
                    Return mfrmQuotesXL.lblCreated22
                Case 21
                    Return mfrmQuotesXL.lblCreated21
                Case 20
                    Return mfrmQuotesXL.lblCreated20
                Case 19
                    Return mfrmQuotesXL.lblCreated19
                Case 18
                    Return mfrmQuotesXL.lblCreated18
                Case 17
                    Return mfrmQuotesXL.lblCreated17
                Case 16
                    Return mfrmQuotesXL.lblCreated16
                Case 15
                    Return mfrmQuotesXL.lblCreated15
                Case 14
                    Return mfrmQuotesXL.lblCreated14
                Case 13
                    Return mfrmQuotesXL.lblCreated13
                Case 12
                    Return mfrmQuotesXL.lblCreated12
                Case 11
                    Return mfrmQuotesXL.lblCreated11
                Case 10
                    Return mfrmQuotesXL.lblCreated10
                Case 9
                    Return mfrmQuotesXL.lblCreated9
                Case 8
                    Return mfrmQuotesXL.lblCreated8
                Case 7
                    Return mfrmQuotesXL.lblCreated7
                Case 6
                    Return mfrmQuotesXL.lblCreated6
                Case 5
                    Return mfrmQuotesXL.lblCreated5
                Case 4
                    Return mfrmQuotesXL.lblCreated4
                Case 3
                    Return mfrmQuotesXL.lblCreated3
                Case 2
                    Return mfrmQuotesXL.lblCreated2
                Case 1
                    Return mfrmQuotesXL.lblCreated1
                Case Else
                    ' intIndex 27 fails all 26 numbered tests and lands on this default, so a date
                    ' written for row 27 goes into the row 0 created label of the large-font form.
                    Return mfrmQuotesXL.lblCreated0
            End Select
        Else
            ' A worked case for the normal-font form: isLargeFonts False and intIndex 12 fail the
            ' 14 tests for 26 down to 13 and return mfrmQuotes.lblCreated12.
            Select Case intIndex
                Case 26
                    Return mfrmQuotes.lblCreated26
                Case 25
                    Return mfrmQuotes.lblCreated25
                Case 24
                    Return mfrmQuotes.lblCreated24
                Case 23
                    Return mfrmQuotes.lblCreated23
                Case 22
                    Return mfrmQuotes.lblCreated22
                Case 21
                    Return mfrmQuotes.lblCreated21
                Case 20
                    Return mfrmQuotes.lblCreated20
                Case 19
                    Return mfrmQuotes.lblCreated19
                Case 18
                    Return mfrmQuotes.lblCreated18
                Case 17
                    Return mfrmQuotes.lblCreated17
                Case 16
                    Return mfrmQuotes.lblCreated16
                Case 15
                    Return mfrmQuotes.lblCreated15
                Case 14
                    Return mfrmQuotes.lblCreated14
                Case 13
                    Return mfrmQuotes.lblCreated13
                Case 12
                    Return mfrmQuotes.lblCreated12
                Case 11
                    Return mfrmQuotes.lblCreated11
                Case 10
                    Return mfrmQuotes.lblCreated10
                Case 9
                    Return mfrmQuotes.lblCreated9
                Case 8
                    Return mfrmQuotes.lblCreated8
                Case 7
                    Return mfrmQuotes.lblCreated7
                Case 6
                    Return mfrmQuotes.lblCreated6
                Case 5
                    Return mfrmQuotes.lblCreated5
                Case 4
                    Return mfrmQuotes.lblCreated4
                Case 3
                    Return mfrmQuotes.lblCreated3
                Case 2
                    Return mfrmQuotes.lblCreated2
                Case 1
                    Return mfrmQuotes.lblCreated1
                Case Else
                    Return mfrmQuotes.lblCreated0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the change-date label for a row. It follows the same rules as the other lookups: it
    ''' uses the form for the current font mode, and anything outside 1 to 26 maps to row 0.
    ''' </summary>
    Private Function lblModified(ByVal intIndex As Short) As System.Windows.Forms.Label
        ' Both forms must declare lblModified0 through lblModified26, 27 labels each, because
        ' every name here is read directly and none is built from the index at run time.
        If isLargeFonts Then
            ' Row 1 is tested last among the numbered rows, after 25 failed comparisons. No two
            ' Case values overlap, so reordering these lines would change no result.
            Select Case intIndex
                Case 26
                    ' A caller that writes the change date through this reference updates row 26
                    ' on the large-font form directly. Nothing here copies or buffers the text.
                    Return mfrmQuotesXL.lblModified26
                Case 25
                    Return mfrmQuotesXL.lblModified25
                Case 24
                    Return mfrmQuotesXL.lblModified24
                Case 23
                    Return mfrmQuotesXL.lblModified23
                Case 22
                    Return mfrmQuotesXL.lblModified22
                Case 21
                    Return mfrmQuotesXL.lblModified21
                Case 20
                    Return mfrmQuotesXL.lblModified20
                Case 19
                    Return mfrmQuotesXL.lblModified19
                Case 18
                    Return mfrmQuotesXL.lblModified18
                Case 17
                    Return mfrmQuotesXL.lblModified17
                Case 16
                    Return mfrmQuotesXL.lblModified16
                Case 15
                    Return mfrmQuotesXL.lblModified15
                Case 14
                    Return mfrmQuotesXL.lblModified14
                Case 13
                    Return mfrmQuotesXL.lblModified13
                Case 12
                    Return mfrmQuotesXL.lblModified12
                Case 11
                    Return mfrmQuotesXL.lblModified11
                Case 10
                    Return mfrmQuotesXL.lblModified10
                Case 9
                    Return mfrmQuotesXL.lblModified9
                Case 8
                    Return mfrmQuotesXL.lblModified8
                Case 7
                    Return mfrmQuotesXL.lblModified7
                Case 6
                    Return mfrmQuotesXL.lblModified6
                Case 5
                    Return mfrmQuotesXL.lblModified5
                Case 4
                    Return mfrmQuotesXL.lblModified4
                Case 3
                    Return mfrmQuotesXL.lblModified3
                Case 2
                    Return mfrmQuotesXL.lblModified2
                Case 1
                    Return mfrmQuotesXL.lblModified1
                Case Else
                    ' Row 0 and every out-of-range index meet here. With intIndex -1, for
                    ' instance, all 26 tests fail and the row 0 change-date label of the
                    ' large-font form is returned.
                    Return mfrmQuotesXL.lblModified0
            End Select
        Else
            ' With isLargeFonts False and intIndex 3, the cases from 26 to 4 fail, 23 tests in
            ' all, and mfrmQuotes.lblModified3 is returned.
            Select Case intIndex
                Case 26
                    Return mfrmQuotes.lblModified26
                Case 25
                    Return mfrmQuotes.lblModified25
                Case 24
                    Return mfrmQuotes.lblModified24
                Case 23
                    Return mfrmQuotes.lblModified23
                Case 22
                    Return mfrmQuotes.lblModified22
                Case 21
                    Return mfrmQuotes.lblModified21
                Case 20
                    Return mfrmQuotes.lblModified20
                Case 19
                    Return mfrmQuotes.lblModified19
                Case 18
                    Return mfrmQuotes.lblModified18
                Case 17
                    Return mfrmQuotes.lblModified17
                Case 16
                    Return mfrmQuotes.lblModified16
                Case 15
                    Return mfrmQuotes.lblModified15
                Case 14
                    Return mfrmQuotes.lblModified14
                Case 13
                    Return mfrmQuotes.lblModified13
                Case 12
                    Return mfrmQuotes.lblModified12
                Case 11
                    Return mfrmQuotes.lblModified11
                Case 10
                    Return mfrmQuotes.lblModified10
                Case 9
                    Return mfrmQuotes.lblModified9
                Case 8
                    Return mfrmQuotes.lblModified8
                Case 7
                    Return mfrmQuotes.lblModified7
                Case 6
                    Return mfrmQuotes.lblModified6
                Case 5
                    Return mfrmQuotes.lblModified5
                Case 4
                    Return mfrmQuotes.lblModified4
                Case 3
                    Return mfrmQuotes.lblModified3
                Case 2
                    Return mfrmQuotes.lblModified2
                Case 1
                    Return mfrmQuotes.lblModified1
                Case Else
                    Return mfrmQuotes.lblModified0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the customer label for a row. The index range, form choice and row 0 fallback match
    ''' the other lookups, so one row number addresses the same visual row in every column.
    ''' </summary>
    Private Function lblCustomer(ByVal intIndex As Short) As System.Windows.Forms.Label
        ' Each column lookup checks isLargeFonts on its own. A row filled by calling lblUserID,
        ' lblCreated, lblModified, lblCustomer and lblRevision in turn would take labels from both
        ' forms if the flag changed partway through.
        If isLargeFonts Then
            ' Example: isLargeFonts True and intIndex 0 fail all 26 numbered tests and reach the
            ' default, which gives mfrmQuotesXL.lblCustomer0, the label of the first row.
            Select Case intIndex
                Case 26
                    Return mfrmQuotesXL.lblCustomer26
                Case 25
                    Return mfrmQuotesXL.lblCustomer25
                Case 24
                    Return mfrmQuotesXL.lblCustomer24
                Case 23
                    Return mfrmQuotesXL.lblCustomer23
                Case 22
                    Return mfrmQuotesXL.lblCustomer22
                Case 21
                    Return mfrmQuotesXL.lblCustomer21
                Case 20
                    Return mfrmQuotesXL.lblCustomer20
                Case 19
                    Return mfrmQuotesXL.lblCustomer19
                Case 18
                    Return mfrmQuotesXL.lblCustomer18
                Case 17
                    Return mfrmQuotesXL.lblCustomer17
                Case 16
                    Return mfrmQuotesXL.lblCustomer16
                Case 15
                    Return mfrmQuotesXL.lblCustomer15
                Case 14
                    Return mfrmQuotesXL.lblCustomer14
                Case 13
                    Return mfrmQuotesXL.lblCustomer13
                Case 12
                    Return mfrmQuotesXL.lblCustomer12
                Case 11
                    Return mfrmQuotesXL.lblCustomer11
                Case 10
                    Return mfrmQuotesXL.lblCustomer10
                Case 9
                    Return mfrmQuotesXL.lblCustomer9
                Case 8
                    Return mfrmQuotesXL.lblCustomer8
                Case 7
                    Return mfrmQuotesXL.lblCustomer7
                Case 6
                    Return mfrmQuotesXL.lblCustomer6
                Case 5
                    Return mfrmQuotesXL.lblCustomer5
                Case 4
                    Return mfrmQuotesXL.lblCustomer4
                Case 3
                    Return mfrmQuotesXL.lblCustomer3
                Case 2
                    Return mfrmQuotesXL.lblCustomer2
                Case 1
                    Return mfrmQuotesXL.lblCustomer1
                Case Else
                    Return mfrmQuotesXL.lblCustomer0
            End Select
        Else
            ' With isLargeFonts False, intIndex 20 fails the six tests for 26 to 21 and returns
            ' mfrmQuotes.lblCustomer20.
            Select Case intIndex
                Case 26
                    ' Only a reference is returned. The function reads no Text and changes
                    ' nothing, so calling it has no effect on the form until the caller uses the
                    ' label.
                    Return mfrmQuotes.lblCustomer26
                Case 25
                    Return mfrmQuotes.lblCustomer25
                Case 24
                    Return mfrmQuotes.lblCustomer24
                Case 23
                    Return mfrmQuotes.lblCustomer23
                Case 22
                    Return mfrmQuotes.lblCustomer22
                Case 21
                    Return mfrmQuotes.lblCustomer21
                Case 20
                    Return mfrmQuotes.lblCustomer20
                Case 19
                    Return mfrmQuotes.lblCustomer19
                Case 18
                    Return mfrmQuotes.lblCustomer18
                Case 17
                    Return mfrmQuotes.lblCustomer17
                Case 16
                    Return mfrmQuotes.lblCustomer16
                Case 15
                    Return mfrmQuotes.lblCustomer15
                Case 14
                    Return mfrmQuotes.lblCustomer14
                Case 13
                    Return mfrmQuotes.lblCustomer13
                Case 12
                    Return mfrmQuotes.lblCustomer12
                Case 11
                    Return mfrmQuotes.lblCustomer11
                Case 10
                    Return mfrmQuotes.lblCustomer10
                Case 9
                    Return mfrmQuotes.lblCustomer9
                Case 8
                    Return mfrmQuotes.lblCustomer8
                Case 7
                    Return mfrmQuotes.lblCustomer7
                Case 6
                    Return mfrmQuotes.lblCustomer6
                Case 5
                    Return mfrmQuotes.lblCustomer5
                Case 4
                    Return mfrmQuotes.lblCustomer4
                Case 3
                    Return mfrmQuotes.lblCustomer3
                Case 2
                    Return mfrmQuotes.lblCustomer2
                Case 1
                    Return mfrmQuotes.lblCustomer1
                Case Else
                    Return mfrmQuotes.lblCustomer0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Returns the revision label for a row, under the same rules as the other column lookups. Row
    ''' 5, for example, gives lblRevision5 on whichever form isLargeFonts selects.
    ''' </summary>
    Private Function lblRevision(ByVal intIndex As Short) As System.Windows.Forms.Label
        ' Like the other column lookups, this one has two branches of 27 outcomes each, 26
        ' numbered cases plus a default, for 54 possible labels in all.
        If isLargeFonts Then
            ' intIndex 26 matches the first test and returns mfrmQuotesXL.lblRevision26. intIndex
            ' 1 matches only after the 25 tests for 26 down to 2 have failed.
            Select Case intIndex
                Case 26
                    Return mfrmQuotesXL.lblRevision26
                Case 25
                    Return mfrmQuotesXL.lblRevision25
                Case 24
                    Return mfrmQuotesXL.lblRevision24
                Case 23
                    Return mfrmQuotesXL.lblRevision23
                Case 22
                    Return mfrmQuotesXL.lblRevision22
                Case 21
                    Return mfrmQuotesXL.lblRevision21
                Case 20
                    Return mfrmQuotesXL.lblRevision20
                Case 19
                    Return mfrmQuotesXL.lblRevision19
                Case 18
                    Return mfrmQuotesXL.lblRevision18
                Case 17
                    Return mfrmQuotesXL.lblRevision17
                Case 16
                    Return mfrmQuotesXL.lblRevision16
                Case 15
                    Return mfrmQuotesXL.lblRevision15
                Case 14
                    Return mfrmQuotesXL.lblRevision14
                Case 13
                    Return mfrmQuotesXL.lblRevision13
                Case 12
                    Return mfrmQuotesXL.lblRevision12
                Case 11
                    Return mfrmQuotesXL.lblRevision11
                Case 10
                    Return mfrmQuotesXL.lblRevision10
                Case 9
                    Return mfrmQuotesXL.lblRevision9
                Case 8
                    Return mfrmQuotesXL.lblRevision8
                Case 7
                    Return mfrmQuotesXL.lblRevision7
                Case 6
                    Return mfrmQuotesXL.lblRevision6
                Case 5
                    Return mfrmQuotesXL.lblRevision5
                Case 4
                    Return mfrmQuotesXL.lblRevision4
                Case 3
                    Return mfrmQuotesXL.lblRevision3
                Case 2
                    Return mfrmQuotesXL.lblRevision2
                Case 1
                    Return mfrmQuotesXL.lblRevision1
                Case Else
                    ' Row 0's revision label comes back both for intIndex 0 and for any value
                    ' outside 1 to 26, so a caller cannot tell from the result alone whether its
                    ' index was in range.
                    Return mfrmQuotesXL.lblRevision0
            End Select
        Else
            ' The normal-font list mirrors the one above name for name. For example, intIndex 9
            ' with isLargeFonts False returns mfrmQuotes.lblRevision9.
            Select Case intIndex
                Case 26
                    Return mfrmQuotes.lblRevision26
                Case 25
                    Return mfrmQuotes.lblRevision25
                Case 24
                    Return mfrmQuotes.lblRevision24
                Case 23
                    Return mfrmQuotes.lblRevision23
                Case 22
                    Return mfrmQuotes.lblRevision22
                Case 21
                    Return mfrmQuotes.lblRevision21
                Case 20
                    Return mfrmQuotes.lblRevision20
                Case 19
                    Return mfrmQuotes.lblRevision19
                Case 18
                    Return mfrmQuotes.lblRevision18
                Case 17
                    Return mfrmQuotes.lblRevision17
                Case 16
                    Return mfrmQuotes.lblRevision16
                Case 15
                    Return mfrmQuotes.lblRevision15
                Case 14
                    Return mfrmQuotes.lblRevision14
                Case 13
                    Return mfrmQuotes.lblRevision13
                Case 12
                    Return mfrmQuotes.lblRevision12
                Case 11
                    Return mfrmQuotes.lblRevision11
                Case 10
                    Return mfrmQuotes.lblRevision10
                Case 9
                    Return mfrmQuotes.lblRevision9
                Case 8
                    Return mfrmQuotes.lblRevision8
                Case 7
                    Return mfrmQuotes.lblRevision7
                Case 6
                    Return mfrmQuotes.lblRevision6
                Case 5
                    Return mfrmQuotes.lblRevision5
                Case 4
                    Return mfrmQuotes.lblRevision4
                Case 3
                    Return mfrmQuotes.lblRevision3
                Case 2
                    Return mfrmQuotes.lblRevision2
                Case 1
                    ' Row 1 is the lowest row with its own branch on the normal-font form.
                    ' Anything that gets past this test, row 0 included, goes to the default
                    ' below.
                    Return mfrmQuotes.lblRevision1
                Case Else
                    Return mfrmQuotes.lblRevision0
            End Select
        End If
    End Function

    ''' <summary>
    ''' Runs whenever mLoadings raises ActivateReportNew, which needs mLoadings to be a WithEvents
    ''' field of this module. Only loadingsMain is passed on to the viewer. The module ID and
    ''' preview flag do not affect what this handler does.
    ''' </summary>
    Public Sub ActivateReportNew(ByVal intModuleID As Short, ByVal isPreview As Boolean, ByVal loadingsMain As LoadingsMain) Handles mLoadings.ActivateReportNew

        ' A new viewer instance is created on every call, so no report state carries over from a
        ' previous viewer.
        Dim frmTelerikReportViewer As New frmTelerikReportViewer

        ' The loading data is assigned before Show because the form's Load event runs during the
        ' first Show call. Anything read in Load would see Nothing if this line moved below Show.
        frmTelerikReportViewer._loadingsMain = loadingsMain

        ' Show is non-modal, so this handler returns at once and the caller keeps running while
        ' the report is open. Each raised event opens another independent viewer window.
        frmTelerikReportViewer.Show()

    End Sub

End Module
