' Emails each chosen resource a PDF of that resource's own schedule from the active Microsoft
' Project file, sent through a MAPI session. Transmettre_Echeancier logs on, asks for the message
' text and sending account, then handles each name in ListeTransmission in turn. For each name it
' filters the view to that resource's tasks, sets up the page with MettreEnPageEcheancierST,
' exports a PDF to a folder beside the project and passes the file to SendMail. SendMail builds
' the message and merges the body with the default signature through SetHTMLWithSignature.
' SendMail reads the module-level Session, so Transmettre_Echeancier must set it first.
Imports VBMAPI
Imports Microsoft.Office.Interop.MSProject

Module Courrielmapi
    Public ListeTransmission() As String
    Public strTexteCourriel As String
    ''' <summary>
    ''' Set and logged on by Transmettre_Echeancier. SendMail and SetHTMLWithSignature rely on it.
    ''' </summary>
    Public Session As vbMAPI_Session
    Public Item As vbMAPI_MailItem
    Public AttachmentPath As Object, LogoFileName As String
    ''' <summary>
    ''' Results are sorted into the sent and not-sent lists of frmEnvoie, which are shown at the end
    ''' together with the output folder.
    ''' </summary>
    Public Sub Transmettre_Echeancier()

        Dim frmTexteCourriel As New frmTexteCourriel
        Dim FrmChoixST As New FrmChoixST
        Dim frmAvancement As New frmAvancement()
        Dim frmEnvoie As New frmEnvoie()
        Dim DirectoryPath, PDFPath, ToRecipient, SubjectEmail, BodyEmail, NomIntervenant As String
        Dim EmailAccount As vbMAPI_Account
        Dim ErreurPDF As Boolean
        Session = vbMAPI_Init.NewSession
        Session.LogOn()
        MsApp.ViewApply(Langues.vueDiagGantt, True)

        MsApp.OutlineShowAllTasks() 'ici je montre toutes les tâches, que ce soit des sommaires ou des tâches elle-meme
        frmTexteCourriel.ShowDialog()
        ' Cancel is set by the dialog. Leaving here sends nothing, but still ends the session and
        ' frees the forms.
        If Cancel = True Then GoTo Fin
        ' The account is looked up by the text shown in the dialog's combo box.
        EmailAccount = Session.Accounts(frmTexteCourriel.cobComptes.Text)
        FrmChoixST.ShowDialog()
        If Cancel = True Then GoTo Fin
        With MsApp.ActiveProject 'début du corps du programme 
            If IsDate(MsApp.ActiveProject.StatusDate) = True Then
                ' With a status date, the folder name is the RepEchMAJ text followed by the short
                ' date. Without one, the fixed RepEchRef name is used.
                DirectoryPath = .Path & "\" & Langues.RepEchMAJ & MsApp.ActiveProject.StatusDate.ToShortDateString()
            Else
                DirectoryPath = .Path & "\" & Langues.RepEchRef
            End If

            If My.Computer.FileSystem.DirectoryExists(DirectoryPath) = False Then
                My.Computer.FileSystem.CreateDirectory(DirectoryPath)
            End If

            frmAvancement.Text = Langues.frmAvancementCourriel
            frmAvancement.lblDescription.Text = Langues.lblDescriptionfrmAvancementCourriel

            ' The total shown is UBound + 1, so it assumes ListeTransmission starts at index 0.
            frmAvancement.lblTotal.Text = Str(UBound(ListeTransmission) + 1)
            frmAvancement.TopMost = True
            frmAvancement.Show()

            frmEnvoie.lstEnvoye.Items.Clear()
            frmEnvoie.lstNonEnvoye.Items.Clear()


            For I = LBound(ListeTransmission) To UBound(ListeTransmission)
                ' Resources with no assignments are skipped and appear in neither result list.
                If .Resources(ListeTransmission(I)).Assignments.Count <> 0 Then
                    frmAvancement.lblAvancement.Text = Str(I + 1)
                    NomIntervenant = ListeTransmission(I)
                    frmAvancement.lblDessin.Text = NomIntervenant
                    ' The filter is rebuilt for each resource. This first call recreates it with a
                    ' single row that keeps only non-summary tasks.
                    MsApp.FilterEdit(Langues.filtESFixe, True, True, True, , , MsApp.FieldConstantToFieldName(PjField.pjTaskSummary), , Langues.strEgal, Langues.strNon, , False)
                    ' With Create left out, this call adds a second row, joined by And, for tasks
                    ' whose resource names contain the current name.
                    MsApp.FilterEdit(Langues.filtESFixe, True, , , , , , MsApp.FieldConstantToFieldName(PjField.pjTaskResourceNames), Langues.strContient, NomIntervenant, Langues.strEt)

                    MsApp.ViewApply(Langues.filtESFixe)
                    MsApp.ActiveProject.TaskTables(Langues.tabES).TableFields.Item(2).AutoWrap = True
                    MsApp.TableApply(Langues.tabES)
                    MsApp.SelectTaskColumn(MsApp.FieldConstantToFieldName(PjField.pjTaskName)) 'ici je sélectionne les noms de tâches sous Avancement 3
                    MsApp.WrapText()
                    MsApp.WrapText()
                    frmAvancement.Refresh()

                    'START EXPORT PDF
                    PDFPath = DirectoryPath & "\" & NomIntervenant & ".PDF"
                    ' The page setup must be applied before the export so the PDF carries this
                    ' resource's header.
                    MettreEnPageEcheancierST(Langues.filtESFixe, NomIntervenant)
                    ErreurPDF = False
                    Try
                        MsApp.DocumentExport(PDFPath, PjDocExportType.pjPDF)
                    Catch ex As Exception
                        frmEnvoie.lstNonEnvoye.Items.Add(NomIntervenant & " " & Langues.msgPasEcritPDF)
                        ErreurPDF = True
                    End Try
                    ' Only an export that succeeded gets a recipient lookup and a send.
                    If ErreurPDF = False Then
                        ' The address comes from the resource field identified by MailSTID. An
                        ' empty value sends the name to the not-sent list with a reason.
                        ToRecipient = .Resources(NomIntervenant).GetField(MailSTID)
                        If String.IsNullOrEmpty(ToRecipient) = False Then
                            SubjectEmail = .Name & Langues.Msg1Mail & .StatusDate
                            BodyEmail = frmTexteCourriel.rtbTexteCourriel.Text
                            ' SendMail shows its own error, so a failed send is only listed.
                            If SendMail(EmailAccount.Name, ToRecipient, "", "", SubjectEmail, BodyEmail, PDFPath) Then
                                frmEnvoie.lstEnvoye.Items.Add(NomIntervenant)
                            Else
                                frmEnvoie.lstNonEnvoye.Items.Add(NomIntervenant)
                            End If
                        Else
                            frmEnvoie.lstNonEnvoye.Items.Add(NomIntervenant & " " & Langues.msgPasAdresse)
                        End If
                    End If
                    'END EXPORT PDF
                End If
            Next
        End With

        frmAvancement.Close()

        MsgBox(Langues.msg3mail)
        MsApp.ScreenUpdating = True
        frmAvancement.Close()
        frmAvancement.Dispose()
        FrmChoixST.Close()
        FrmChoixST.Dispose()
        frmEnvoie.Label2.Text = Langues.lbl2frmEnvoie & DirectoryPath
        frmEnvoie.ShowDialog()
        MsApp.ViewApply(Langues.vueDiagGantt)
        MsApp.FilterApply(Langues.filtAllTAsks)

' Both the cancel jumps and the normal path end here, so the forms are disposed either way.
Fin:
        Session = Nothing
        frmAvancement.Dispose()
        frmTexteCourriel.Dispose()
        FrmChoixST.Dispose()
        frmEnvoie.Dispose()
    End Sub
    ''' <summary>
    ''' Returns True only when every step through Send succeeds. On any error it shows the number
    ''' and description, resumes at L0 and exits without assigning a result, so the Boolean default
    ''' False is returned.
    ''' </summary>
    Function SendMail(Optional ByVal Emetteur As String = "", Optional ByVal To_ As String = "", Optional ByVal CC As String = "", Optional ByVal BCC As String = "", Optional ByVal Subject As String = "", Optional ByVal MessageBody As String = "", Optional ByVal Attachments As String = "") As Boolean
        On Error GoTo L1
        ' The message is created in the Outbox of the store found by the Emetteur name.
        Item = Session.Stores.Item(Emetteur).GetDefaultFolder(EnumDefaultFolderType.FolderType_Outbox).Items.Add()

        If String.IsNullOrEmpty(Emetteur) = False Then
            Item.SendAccountName = Emetteur
        End If
        With Item
            .Subject = Subject
            .To_ = To_

            .CC = CC
            .BCC = BCC

            ' Attachments may hold several paths separated by ";". Blank entries after trimming
            ' are ignored.
            For Each AttachmentPath In Split(Attachments, ";")
                AttachmentPath = Trim(AttachmentPath)
                If Len(AttachmentPath) > 0 Then
                    .Attachments.Add(AttachmentPath)
                End If
            Next

            SetHTMLWithSignature(Item, MessageBody)
            .Send()
        End With

        Return True
L0:
        Exit Function
L1:
        MsgBox("An error has occurred in SendMail() " + vbCrLf + vbCrLf + "Number: " + Err.Number.ToString + vbCrLf + "Description: " + Err.Description)
        Resume L0

    End Function
    ''' <summary>
    ''' Places the HTML snippet just after the opening body tag of the default new-message
    ''' signature. If any step fails, the body falls back to the bare snippet.
    ''' </summary>
    Sub SetHTMLWithSignature(ByVal Item As vbMAPI_MailItem, ByVal HTMLSnippet As String)
        On Error GoTo L0

        Dim S As String, Sig As vbMAPI_OutlookSignature
        Dim inspos As Long

        Sig = Item.Session.OutlookSignatures.DefaultNewSignature

        S = Sig.FullHTML
        Sig.SetupAttachments(Item)
        ' The position is the first ">" after "<body". For "<html><body x>sig</body></html>",
        ' "<body" starts at 7 and ">" is at 14. Left(S, 14) keeps "<html><body x>", so the snippet
        ' lands just before "sig". If there is no "<body", InStr gets a start of 0 and raises an
        ' error, which leads to L0.
        inspos = InStr(InStr(1, S, "<body"), S, ">")
        Item.HTMLBody.Value = Left(S, inspos) & HTMLSnippet & Right(S, Len(S) - inspos)

        Exit Sub
L0:
        Item.HTMLBody.Value = HTMLSnippet
    End Sub

    ''' <summary>
    ''' Sets the header and footer of the given view for one resource's printout. The center header
    ''' names the resource and either the status date or the pdfText4 text, depending on whether a
    ''' status date exists.
    ''' </summary>
    Public Sub MettreEnPageEcheancierST(ByVal Vue As String, ByVal NomIntervenant As String)
        ' The logo file name from settings is quoted after the &P code and used as the left
        ' header.
        LogoFileName = "&P""" & My.Settings.LogoFileName & """"
        Dim NomImprimable As String
        MsApp.FilePageSetupPage(Vue, False,,,, PjPaperSize.pjPaperDefault)
        MsApp.FilePageSetupHeader(Vue, PjAlignment.pjLeft, LogoFileName)

        If IsDate(MsApp.ActiveProject.StatusDate) = False Then
            NomImprimable = Langues.pdfText1 & NomIntervenant & vbCrLf & Langues.pdfText4 'c'est la date du jour
        Else
            Dim DateEch As String
            DateEch = MsApp.ActiveProject.StatusDate.toshortdatestring
            NomImprimable = Langues.pdfText1 & NomIntervenant & vbCrLf & Langues.pdfText2 & DateEch 'c'est la date de miseàjour
        End If


        MsApp.FilePageSetupHeader(Vue, PjAlignment.pjCenter, NomImprimable)
        ' &[Page] and &[Pages] are Project's codes for the current page and the page count.
        MsApp.FilePageSetupFooter(Vue, PjAlignment.pjCenter, "Page &[Page] " & Langues.pdfText3 & " &[Pages]")
        MsApp.FilePageSetupFooter(Vue, PjAlignment.pjLeft, vbCrLf & MsApp.ActiveProject.Path)

        MsApp.FilePageSetupPage(Vue, False,,,, PjPaperSize.pjPaper9X11)
        MsApp.FilePageSetupMargins(Vue, , , , , PjBorder.pjNoBorder)
    End Sub

End Module
