''' <summary>
''' Form that edits one education topic document in a text control, loading it from a file under
''' PicPath chosen by ViewStand and saving it back in the control's internal format. Edit events
''' raise the shared Changed counter. SaveEd reads that counter and is called by the close, print
''' and language-switch paths before the editor contents are replaced or dropped. SavePE writes the
''' file and clears the counter. Each menu Popup handler forwards to its Click handler. The language
''' submenu, built at load, picks which spelling dictionaries are active and which per-language file
''' FileName points at. ViewStand must be set before the form loads.
''' </summary>
Friend Class FmPatEd
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' A positive value is an existing topic looked up in Standard_Text by Text_Counter. Zero or
    ''' negative means an unsaved topic, and SavePE turns a negative value into its positive. It
    ''' drives the file names, the criteria dialog and the demo print check.
    ''' </summary>
    Public ViewStand As Short
    ''' <summary>
    ''' Count of edits since the last load or save, where any value above zero makes SaveEd prompt.
    ''' Text changes, image moves and deletes, fixed image inserts and imports add one, ImageCreated
    ''' subtracts one, and load, save, language switch and print set it to zero.
    ''' </summary>
    Dim Changed As Integer
    ''' <summary>
    ''' Full path that SavePE writes to. It is set at load and replaced when another language is
    ''' chosen.
    ''' </summary>
    Dim FileName As String

    ''' <summary>
    ''' Popup handlers forward to the Click handler, so opening the item runs the same action.
    ''' </summary>
    Public Sub ABCharacter_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABCharacter.Popup
        ABCharacter_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABCharacter_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABCharacter.Click
        TXMain.FontDialog()
    End Sub

    Public Sub ABControlCharacters_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABControlCharacters.Popup
        ABControlCharacters_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABControlCharacters_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABControlCharacters.Click
        ' Toggles display of control characters and keeps the menu check mark matching the
        ' control's state.
        TXMain.ControlChars = Not TXMain.ControlChars
        ABControlCharacters.Checked = TXMain.ControlChars
    End Sub

    Public Sub ABCopy_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABCopy.Popup
        ABCopy_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABCopy_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABCopy.Click
        TXMain.Copy()
    End Sub

    Public Sub ABCriteria_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABCriteria.Popup
        ABCriteria_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABCriteria_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABCriteria.Click
        ' The criteria dialog receives the topic number, runs modally, and is disposed once it
        ' returns.
        Dim Temp As New FmPECrit
        Temp.ViewStand = ViewStand
        Temp.ShowDialog()
        Temp.Dispose()
    End Sub

    Public Sub ABCut_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABCut.Popup
        ABCut_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABCut_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABCut.Click
        TXMain.Cut()
    End Sub

    Public Sub ABDelete_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABDelete.Popup
        ABDelete_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABDelete_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABDelete.Click
        ' Replacing the selection with an empty string removes the selected text without using the
        ' clipboard.
        TXMain.Selection.Text = ""
    End Sub

    Public Sub ABExit_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABExit.Popup
        ABExit_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABExit_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABExit.Click
        Me.Close()
    End Sub

    Public Sub ABFixed_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABFixed.Popup
        ABFixed_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABFixed_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABFixed.Click
        ' Inserts an image at a fixed position using numeric save and insertion modes. The insert
        ' is then counted as an unsaved edit after the warning is shown.
        Dim Point As New Point(1450, 1450)
        Dim FImage As New TXTextControl.Image
        FImage.SaveMode = CType(1, TXTextControl.ImageSaveMode)
        TXMain.Images.Add(FImage, Point, CType(3, TXTextControl.ImageInsertionMode))
        WarningMessage("I")
        Changed = Changed + 1
    End Sub

    Public Sub ABHelp_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABHelp.Popup
        ABHelp_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABHelp_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABHelp.Click

        Help.ShowHelp(Me, HelpPath, "educationtopics.htm")


    End Sub

    ''' <summary>
    ''' Not bound by Handles: FmPatEd_Load attaches it with AddressOf to every language item it
    ''' adds. It makes pending edits safe, finds the old and new item positions, switches the
    ''' dictionaries, then loads or clears the per-language file and moves the check mark.
    ''' </summary>
    Public Sub ABLang_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs)
        On Error GoTo ErrorHandler
        Dim CheckOld, CheckNew As Short
        Dim Result As Short
        Dim MenuLang As System.Windows.Forms.MenuItem
        Dim Number As String

        Result = 0

        ' An unsaved topic has no number to build a per-language file name from.
        If ViewStand < 1 Then
            MsgBox("Education Topics in languages other than English may only be entered by editing the topic after it has been saved.", MsgBoxStyle.OkOnly, Security.Title)
            Exit Sub
        End If

        ' The editor is about to be replaced, so pending edits are saved or discarded first.
        ' Cancel or a failed save leaves the editor and menu untouched.
        If Not SaveEd() Then
            Exit Sub
        End If

        ' Positions count from zero in the third top menu. CheckOld records the item that was
        ' checked, CheckNew records the item whose text matches the clicked one, and every check
        ' is cleared. With English, Spanish and French listed, clicking French while English is
        ' checked gives CheckOld 0 and CheckNew 2. If no text matches, CheckNew keeps its default
        ' of 0.
        For Each MenuLang In MainMenu1.MenuItems.Item(2).MenuItems
            If MenuLang.Checked = True Then
                CheckOld = Result
            End If
            If MenuLang.Text = eventSender.text Then
                CheckNew = Result
            End If
            MenuLang.Checked = False
            Result = Result + 1
        Next MenuLang
        TXMain.IsSpellCheckingEnabled = True
        ' A count of 2 means only the load-time dictionaries exist. The Spanish and French ones
        ' are therefore added once, at positions 2 and 3, and start disabled.
        If CheckNew > 0 And TxSpell.Dictionaries.Count = 2 Then
            TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("es_ES.dic"))
            TxSpell.Dictionaries.Item(2).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("fr.dic"))
            TxSpell.Dictionaries.Item(3).IsSpellCheckingEnabled = False
        End If
        ' Position 0 enables dictionaries 0 and 1, position 1 enables dictionary 2, and position 2
        ' enables dictionary 3. Any other position turns spell checking off for the whole editor.
        If CheckNew = 0 Then
            TxSpell.Dictionaries.Item(0).IsSpellCheckingEnabled = True
            TxSpell.Dictionaries.Item(1).IsSpellCheckingEnabled = True
            TxSpell.Dictionaries.Item(2).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Item(3).IsSpellCheckingEnabled = False
        ElseIf CheckNew = 1 Then
            TxSpell.Dictionaries.Item(0).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Item(1).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Item(2).IsSpellCheckingEnabled = True
            TxSpell.Dictionaries.Item(3).IsSpellCheckingEnabled = False
        ElseIf CheckNew = 2 Then
            TxSpell.Dictionaries.Item(0).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Item(1).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Item(2).IsSpellCheckingEnabled = False
            TxSpell.Dictionaries.Item(3).IsSpellCheckingEnabled = True
        Else
            TXMain.IsSpellCheckingEnabled = False
        End If

        ' The name is the language position followed by the last four digits of the absolute topic
        ' number. For ViewStand 37 and CheckNew 2 this gives "000037", then "0037", then "20037",
        ' so the file is PicPath plus "PE20037.tx". Trim removes the leading space that Str adds.
        Number = "0000" & Trim(Str(Math.Abs(ViewStand)))
        Number = CheckNew & Number.Substring(Len(Number) - 4, 4)
        Number = "PE" & Number & ".tx"
        Number = PicPath & Number
        ' Dir returns an empty string when the file is absent. The user can start an empty
        ' document for this language, or decline, which rechecks the old item and leaves FileName
        ' and the editor as they were.
        If Dir(Number, FileAttribute.Normal) = "" Then
            Result = CShort(MsgBox("This Education Topic does not exist for this language. Would you like to add it?", MsgBoxStyle.YesNo, Security.Title))
            If Result = MsgBoxResult.Yes Then
                TXMain.Text = ""
            Else
                MainMenu1.MenuItems.Item(2).MenuItems.Item(CheckOld).Checked = True
                Exit Sub
            End If
        Else
            TXMain.Load(Number, TXTextControl.StreamType.InternalUnicodeFormat)
        End If
        ' Later saves now write to the language file. The freshly loaded or cleared contents count
        ' as unchanged.
        FileName = Number
        TXMain.Focus()
        Changed = 0
        MainMenu1.MenuItems.Item(2).MenuItems.Item(CheckNew).Checked = True
        Exit Sub
ErrorHandler:
        ' Any runtime error in the method ends here with its number and text shown.
        MsgBox("Error: " & Err.Number & " - " & ErrorToString(), MsgBoxStyle.OkOnly, Security.Title)

    End Sub

    Public Sub ABLoad_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABLoad.Popup
        ABLoad_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABLoad_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABLoad.Click
        Dim Dialog As System.Windows.Forms.OpenFileDialog
        Dim Result As Integer
        Dim LoadSettings As New TXTextControl.LoadSettings

        ' The confirmation is only asked when the editor holds non-blank text.
        If Len(Trim(TXMain.Text)) > 0 Then
            Result = MsgBox("By importing a file you will lose your current document.  Are you sure you want to do this?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, Security.Title)
            If Result = MsgBoxResult.No Then Exit Sub
        End If

        Dialog = New System.Windows.Forms.OpenFileDialog
            Dialog.Title = "Please select the directory to import from."
            Dialog.InitialDirectory = Mid(Application.ExecutablePath, 1, Len(Application.ExecutablePath) - 10)
            Dialog.CheckPathExists = True

            Dialog.Filter = "docx(*.docx)|*.docx|doc(*.doc)|*.doc|rtf(*.rtf)|*.rtf|tx(*.tx)|*.tx"


            If Dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Try
                    ' The format is chosen from the lower-cased extension. An ending of "tx" uses
                    ' the internal format, "doc" or "docx" uses Word, and anything else, such as
                    ' rtf, is read as RTF. A failed load shows a message instead of propagating.
                    If Dialog.FileName.Substring(Dialog.FileName.Length - 2).ToLower = "tx" Then
                        TXMain.Load(Dialog.FileName, TXTextControl.StreamType.InternalUnicodeFormat, LoadSettings)
                    ElseIf Dialog.FileName.Substring(Dialog.FileName.Length - 3).ToLower = "doc" Or Dialog.FileName.Substring(Dialog.FileName.Length - 4).ToLower = "docx" Then
                        TXMain.Load(Dialog.FileName, TXTextControl.StreamType.MSWord, LoadSettings)
                    Else
                        TXMain.Load(Dialog.FileName, TXTextControl.StreamType.RichTextFormat, LoadSettings)
                    End If
                Catch ex As Exception
                    MsgBox("Invalid format unable to load", , Security.Title)
                End Try

            End If

        ' A non-empty LoadedFile means Load filled the settings. The imported page margins and
        ' size are then applied, and the import counts as an edit.
        If LoadSettings.LoadedFile <> "" Then
            TXMain.PageMargins = LoadSettings.PageMargins
            TXMain.PageSize = LoadSettings.PageSize
            Changed = Changed + 1
        End If

    End Sub

    Public Sub ABParagraph_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABParagraph.Popup
        ABParagraph_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABParagraph_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABParagraph.Click
        TXMain.ParagraphFormatDialog()
    End Sub

    Public Sub ABParagraphBar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABParagraphBar.Popup
        ABParagraphBar_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABParagraphBar_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABParagraphBar.Click
        ' The editor shrinks or grows by the bar's height so the pair keeps its total height, and
        ' the bar is pinned to the top.
        TXButton.Visible = Not TXButton.Visible
        ABParagraphBar.Checked = TXButton.Visible
        If TXButton.Visible = True Then
            TXMain.Height = TXMain.Height - TXButton.Height
        Else
            TXMain.Height = TXMain.Height + TXButton.Height
        End If
        TXButton.Top = 0
    End Sub

    Public Sub ABPaste_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABPaste.Popup
        ABPaste_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABPaste_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABPaste.Click
        TXMain.Paste()
    End Sub


    Public Sub ABPrint_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABPrint.Popup
        ABPrint_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABPrint_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABPrint.Click
        Dim MenuLang As System.Windows.Forms.MenuItem
        Dim CurLang As Short = 0

        ' In demo mode only topics 172 through 185 inclusive may be printed. Others get a message
        ' whose supplier name and phone come from the registry, with built-in defaults.
        If Security.Demo And (ViewStand < 172 Or ViewStand > 185) Then
            MsgBox("Handouts may not be printed while running the demo. Please call " & GetReg("Supplier", "Northwind Therapy Software") & " at " & GetReg("SupplierPhone", "1-800-555-0100") & " to order to program.", , Security.Title)
            Exit Sub
        End If

        ' Printing loads the saved file into the editor, so pending edits are offered for saving
        ' first. Cancel, or a failed save, stops the print.
        If Not SaveEd() Then
            Exit Sub
        End If

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        ' CurLang ends as the position of the checked language item, or as the item count if none
        ' is checked.
        For Each MenuLang In MainMenu1.MenuItems.Item(2).MenuItems
            If MenuLang.Checked Then
                Exit For
            End If
            CurLang = CurLang + 1
        Next MenuLang

        Dim CTopicP As New CTopic(ViewStand)
        ' The editor's own file is printed, as a new topic has no Standard_Text row until it closes.
        CTopicP.FileName = System.IO.Path.GetFileNameWithoutExtension(FileName)

        ' The language position from the menu is passed to the topic as its language code.
        CTopicP.Language_Code = CurLang
        CTopicP.Print(True, TXMain, "")

        ' The editor now holds the saved file, so closing asks nothing.
        Changed = 0
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Me.Close()

    End Sub

    Public Sub ABRedo_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABRedo.Popup
        ABRedo_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABRedo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABRedo.Click
        TXMain.Redo()
    End Sub

    Public Sub ABReplace_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABReplace.Popup
        ABReplace_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABReplace_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABReplace.Click
        TXMain.Replace()
    End Sub

    Public Sub ABRuler_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABRuler.Popup
        ABRuler_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABRuler_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABRuler.Click
        ' Same height bookkeeping as the paragraph bar, applied to the ruler.
        TXRuler.Visible = Not TXRuler.Visible
        ABRuler.Checked = TXRuler.Visible
        If TXRuler.Visible = True Then
            TXMain.Height = TXMain.Height - TXRuler.Height
        Else
            TXMain.Height = TXMain.Height + TXRuler.Height
        End If
        TXRuler.Top = 0
    End Sub

    Public Sub ABSave_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABSave.Popup
        ABSave_Click(eventSender, eventArgs)
    End Sub

    ''' <summary>
    ''' Saves with a confirmation message. SavePE refuses a blank document with its own message.
    ''' </summary>
    Public Sub ABSave_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABSave.Click
        Dim Temp As Short

        Temp = CShort(SavePE(True))

    End Sub

    Public Sub ABSearch_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABSearch.Popup
        ABSearch_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABSearch_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABSearch.Click
        TXMain.Find()
    End Sub

    Public Sub ABStatusBar_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABStatusBar.Popup
        ABStatusBar_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABStatusBar_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABStatusBar.Click
        ' Same height bookkeeping for the status bar, without resetting its Top.
        TXStatusBar.Visible = Not TXStatusBar.Visible
        ABStatusBar.Checked = TXStatusBar.Visible
        If TXStatusBar.Visible = True Then
            TXMain.Height = TXMain.Height - TXStatusBar.Height
        Else
            TXMain.Height = TXMain.Height + TXStatusBar.Height
        End If
    End Sub

    Public Sub ABUndo_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles ABUndo.Popup
        ABUndo_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABUndo_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles ABUndo.Click
        TXMain.Undo()
    End Sub

    Public Sub ABZoomItem_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles _ABZoomItem_1.Popup, _ABZoomItem_2.Popup, _ABZoomItem_3.Popup, _ABZoomItem_4.Popup, _ABZoomItem_5.Popup
        ABZoomItem_Click(eventSender, eventArgs)
    End Sub

    Public Sub ABZoomItem_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles _ABZoomItem_1.Click, _ABZoomItem_2.Click, _ABZoomItem_3.Click, _ABZoomItem_4.Click, _ABZoomItem_5.Click
        ' Val reads the leading number of the item text, so "150%" gives 150. The five zoom items
        ' under the fourth menu's seventh entry are then unchecked so only the clicked one stays
        ' checked.
        Dim Level As Short = CShort(Val(eventSender.Text))
        Dim Count As Short

        TXMain.ZoomFactor = Level

        For Count = 0 To 4
            MainMenu1.MenuItems(3).MenuItems(6).MenuItems(Count).Checked = False
        Next Count

        eventSender.checked = True

    End Sub

    Private Sub FmPatEd_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        Dim Temp As New CADORecordset
        Me.Icon = FBase.Icon
        Changed = 0

        ' Binding the bars lets the button bar, ruler and status bar reflect and act on the
        ' editor.
        TXMain.ButtonBar = TXButton
        TXMain.RulerBar = TXRuler
        TXMain.StatusBar = TXStatusBar

        ' Dictionaries 0 and 1 form the set that ABLang_Click re-enables for the first language
        ' position.
        TxSpell.Dictionaries.Add(New TXTextControl.Proofing.OpenOfficeDictionary("en_US_OpenMedSpel.dic"))
        TxSpell.Dictionaries.Item(0).IsSpellCheckingEnabled = True
        TxSpell.Dictionaries.Item(1).IsSpellCheckingEnabled = True

        ' Default name for an unsaved topic is "PE" plus the last five digits of the absolute
        ' number. For ViewStand -12 this gives "0000012", then "00012", so the file is PE00012.tx.
        Dim TPic As String = "00000" & Trim(Str(Math.Abs(ViewStand)))
        TPic = TPic.Substring(Len(TPic) - 5, 5)
        TPic = "PE" & TPic & ".tx"
        FileName = PicPath & TPic

        ' The stored file name for the topic is read from Standard_Text, and the query is built by
        ' concatenating the number.
        If ViewStand > 0 Then
            Temp.Open("Select FileName from Standard_Text where Text_Counter = " & ViewStand, DB, False)


            ' When any of the three registry flags is "True" and Office is not "MASTER", criteria
            ' and save are disabled. SaveEd then offers only OK or Cancel for changes.
            If (GetReg("Matrix", "False") = "True" Or GetReg("Kindred", "False") = "True" Or GetReg("Physio", "False") = "True") And GetReg("Office", "MASTER") <> "MASTER" Then
                ABCriteria.Enabled = False
                ABSave.Enabled = False
            End If

            ' The recorded name replaces the default built above.
            FileName = PicPath & Temp.Fields("FileName").Value & ".tx"

            Temp.Close()

            ' A missing file closes the form instead of opening an empty editor.
            If Not System.IO.File.Exists(FileName) Then
                MsgBox("Unable to find Education Topic File.", MsgBoxStyle.OkOnly, Security.Title)
                Me.Close()
                Exit Sub
            End If

            TXMain.Load(FileName, TXTextControl.StreamType.InternalUnicodeFormat)


        Else
            ' For zero or negative numbers, the default PE file name is kept and criteria cannot
            ' be opened.
            ABCriteria.Enabled = False
        End If


        ' One language item is added per DsLanguage row, with its text from field 3. Checking the
        ' first item matches the dictionaries enabled above and CheckNew 0 in ABLang_Click.
        DsLanguage.MoveFirst()

        While Not DsLanguage.EOF
            MainMenu1.MenuItems(2).MenuItems.Add(DsLanguage.Fields(3).Value, AddressOf Me.ABLang_Click)
            DsLanguage.MoveNext()
        End While
        MainMenu1.MenuItems.Item(2).MenuItems.Item(0).Checked = True

        ' Program "E" without module 13 cannot switch languages.
        If Security.Program = "E" AndAlso Not Security.GetModule(13) Then
            ABLanguage.Enabled = False
        End If

        TXMain.Focus()
        ' Cleared after loading so that anything counted during setup does not trigger the first
        ' close prompt.
        Changed = 0
    End Sub

    ''' <summary>
    ''' Blank or whitespace-only text is refused with False so callers stop. Otherwise it writes
    ''' FileName in the internal format. Flipping a negative number positive lets a saved new topic
    ''' pass ABLang_Click's ViewStand &lt; 1 check, while 0 stays 0. Msg only controls the
    ''' confirmation.
    ''' </summary>
    Function SavePE(Optional ByVal Msg As Boolean = False) As Boolean

        If Len(Trim(TXMain.Text)) < 1 Then
            MsgBox("You must enter text in order to save.", MsgBoxStyle.OkOnly, Security.Title)
            Return False
        End If

        TXMain.Save(FileName, TXTextControl.StreamType.InternalUnicodeFormat)
        If ViewStand < 0 Then
            ViewStand = CShort(ViewStand * -1)
        End If
        Changed = 0
        If Msg Then
            MsgBox("Education Topic Saved.", MsgBoxStyle.OkOnly, Security.Title)
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True when the caller may drop the editor contents. With no changes it returns True
    ''' at once. With saving disabled, OK discards and Cancel returns False. Otherwise Yes returns
    ''' SavePE's result, No discards, and Cancel returns False.
    ''' </summary>
    Function SaveEd() As Boolean
        Dim Result, Res As Short

        SaveEd = True

        If Changed > 0 Then
            If Not ABSave.Enabled Then
                Result = CShort(MsgBox("Unable to save changes in Original Education Topic. Only Topics created by the user may be changed.", MsgBoxStyle.OkCancel, Security.Title))
                If Result = MsgBoxResult.Cancel Then
                    'Cancel command
                    SaveEd = False
                End If
            Else
                Res = CShort(MsgBox("The text has been changed. Do you wish to save the changes?", MsgBoxStyle.Question Or MsgBoxStyle.YesNoCancel, Security.Title))
                If Res = MsgBoxResult.Cancel Then
                    SaveEd = False
                ElseIf Res = MsgBoxResult.Yes Then
                    If Not SavePE() Then
                        SaveEd = False
                    End If
                End If
            End If
        End If
    End Function

    Private Sub FmPatEd_Closing(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' Cancelling the close keeps the form and its unsaved text open.
        If Not SaveEd() Then
            e.Cancel = True
        End If
    End Sub

    ''' <summary>
    ''' The image file name is stripped to the part after its last backslash, found by walking back
    ''' from the final character. That part is then placed under PicPath, so "C:\img\logo.png"
    ''' becomes PicPath plus "logo.png". A name without a backslash is kept whole. Any error leaves
    ''' the name and Changed untouched.
    ''' </summary>
    Private Sub TXMain_ImageCreated(ByVal sender As System.Object, ByVal e As TXTextControl.ImageEventArgs) Handles TXMain.ImageCreated
        On Error GoTo ErrorHandler
        Dim Temp As String = ""
        Dim FileNameImage As String = e.Image.FileName
        Dim Count As Short = Len(FileNameImage)
        Dim TChar As String

        Do
            TChar = Mid(FileNameImage, Count, 1)

            If TChar <> "\" Then
                Temp = TChar & Temp
            End If

            Count = Count - 1
        Loop While Count <> 0 And TChar <> "\"

        e.Image.FileName = PicPath & Temp

        ' Takes back one count for the image creation.
        Changed = Changed - 1

        Exit Sub
ErrorHandler:

    End Sub

    Private Sub TXMain_ImageMoved(ByVal sender As System.Object, ByVal e As TXTextControl.ImageEventArgs) Handles TXMain.ImageMoved
        ' Moving, deleting or editing content each add one pending change that SaveEd will ask
        ' about.
        Changed = Changed + 1
    End Sub

    Private Sub TXMain_ImageDeleted(ByVal sender As System.Object, ByVal e As TXTextControl.ImageEventArgs) Handles TXMain.ImageDeleted
        Changed = Changed + 1
    End Sub

    Private Sub TXMain_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TXMain.Changed
        Changed = Changed + 1
    End Sub
End Class
