' Localizes the input-editing dialog and lets the user edit a formula in a separate dialog.
' UpdateLanguage stores the cLanguage object and then, section by section, replaces message
' strings and control captions with translated entries. Each lookup falls back to the value
' already held. The stored language is later passed to FormulaDlg when the formula box is clicked,
' so that dialog appears in the same language; before any UpdateLanguage call it keeps its own
' texts.
Imports System.Windows.Forms
Imports ClassiBase
Imports GestioneUtenti


Partial Public Class fNuovoInput
    Inherits System.Windows.Forms.Form
    Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente)

    ''' <summary>
    ''' Tipologia di file possibili da caricare
    ''' </summary>
    ''' <remarks></remarks>
    Enum TIPO_FILE
        TF_LOC 'File di localizzazione
        TF_PROC 'File di procedura
        TF_VAR 'File Varie
    End Enum

    ''' <summary>
    ''' Each CercaVoce call passes the current text as its default, so a missing key leaves the
    ''' existing caption untouched, and a later call with another language only overwrites the keys
    ''' it finds.
    ''' </summary>
    Public Sub UpdateLanguage(ByVal Lang As cLanguage) Implements IMyDlgFormGroup(Of cIngresso, cListaGruppi, cUtente).UpdateLanguage
        ' Stored before the section checks, so tbFormula_MouseClick can forward the language even
        ' when neither section exists.
        mLang = Lang
        ' When the fNuovoInput section is absent, every message string and caption in this block
        ' keeps its previous value.
        If Lang.SetSection("fNuovoInput") = True Then
            IMM_MESS = Lang.CercaVoce("IMM_MESS", IMM_MESS)
            FILE_MESS = Lang.CercaVoce("FILE_MESS", FILE_MESS)

            ' These strings go into fields rather than controls, so the translation takes effect
            ' wherever the class reads them later.
            mIDNullo = Lang.CercaVoce("IDNullo", mIDNullo)
            mIPInvalido = Lang.CercaVoce("IPInvalido", mIPInvalido)
            mIngrGr = Lang.CercaVoce("IngrGr", mIngrGr)
            mScegliSeriale = Lang.CercaVoce("ScegliSeriale", mScegliSeriale)
            mEthernet = Lang.CercaVoce("Ethernet", mEthernet)
            mSeriale = Lang.CercaVoce("Seriale", mSeriale)
            mEthSer = Lang.CercaVoce("EthSer", mEthSer)
            mSerCell = Lang.CercaVoce("SerCell", mSerCell)

            mPortaIP = Lang.CercaVoce("PortaIP", mPortaIP)
            mPortaCell = Lang.CercaVoce("PortaCell", mPortaCell)
            mAnalogico = Lang.CercaVoce("Analogico", mAnalogico)
            mDigitale = Lang.CercaVoce("Digitale", mDigitale)
            mNuovoIngr = Lang.CercaVoce("NuovoIngr", mNuovoIngr)
            mModIngr = Lang.CercaVoce("ModIngr", mModIngr)
            mPortaSeriale = Lang.CercaVoce("PortaSeriale", mPortaSeriale)

            mNoDisp = Lang.CercaVoce("NoDisp", mNoDisp)
            mNoPorta = Lang.CercaVoce("NoPorta", mNoPorta)
            mAltro = Lang.CercaVoce("Altro", mAltro)

            mImmagine = Lang.CercaVoce("Immagine", mImmagine)
            mFile = Lang.CercaVoce("File", mFile)
            mFileStr = Lang.CercaVoce("FileStr", mFileStr)

            mSovra = Lang.CercaVoce("Sovra", mSovra)
            mFunzioneMath = Lang.CercaVoce("FunzioneMath", mFunzioneMath)
            mTotalizzatore = Lang.CercaVoce("Totalizzatore", mTotalizzatore)
            mDispositivo = Lang.CercaVoce("Dispositivo", mDispositivo)
            mFormula = Lang.CercaVoce("Formula", mFormula)

            mSorgente = Lang.CercaVoce("Sorgente", mSorgente)

            gbInput.Text = Lang.CercaVoce("gbInput", gbInput.Text)
            Label8.Text = Lang.CercaVoce("label8", Label8.Text)
            Label1.Text = Lang.CercaVoce("label1", Label1.Text)
            Label2.Text = Lang.CercaVoce("label2", Label2.Text)
            Label22.Text = Lang.CercaVoce("label22", Label22.Text)
            Label7.Text = Lang.CercaVoce("label7", Label7.Text)
            Label3.Text = Lang.CercaVoce("label3", Label3.Text)
            ' Reuses the already translated mPortaIP instead of a label key, so the PortaIP lookup
            ' above must stay before this line.
            Label4.Text = mPortaIP
            Label5.Text = Lang.CercaVoce("label5", Label5.Text)
            Label6.Text = Lang.CercaVoce("label6", Label6.Text)
            Label25.Text = Lang.CercaVoce("label25", Label25.Text)
            cbAbilitato.Text = Lang.CercaVoce("cbAbilitato", cbAbilitato.Text)
            cbInManut.Text = Lang.CercaVoce("cbInManut", cbInManut.Text)
            cbInCalibr.Text = Lang.CercaVoce("cbInCalibr", cbInCalibr.Text)
            bAvanzate.Text = Lang.CercaVoce("bAvanzate", bAvanzate.Text)

            gbDataLogger.Text = Lang.CercaVoce("gbDataLogger", gbDataLogger.Text)
            cbDataLogger.Text = Lang.CercaVoce("cbDataLogger", cbDataLogger.Text)
            Label24.Text = Lang.CercaVoce("label24", Label24.Text)

            gbEng.Text = Lang.CercaVoce("gbEng", gbEng.Text)
            Label9.Text = Lang.CercaVoce("label9", Label9.Text)
            Label10.Text = Lang.CercaVoce("label10", Label10.Text)
            Label11.Text = Lang.CercaVoce("label11", Label11.Text)
            Label12.Text = Lang.CercaVoce("label12", Label12.Text)

            GroupBox1.Text = Lang.CercaVoce("GroupBox1", GroupBox1.Text)
            bImmagine.Text = Lang.CercaVoce("bImmagine", bImmagine.Text)
            bAnteprima.Text = Lang.CercaVoce("bAnteprima", bAnteprima.Text)

            GroupBox2.Text = Lang.CercaVoce("GroupBox2", GroupBox2.Text)
            ' The procedure and miscellaneous groups reuse the image group's translated captions,
            ' so these copies must follow the bImmagine and bAnteprima lookups.
            bProc.Text = bImmagine.Text
            bAnteProc.Text = bAnteprima.Text

            GroupBox3.Text = Lang.CercaVoce("GroupBox3", GroupBox3.Text)
            bVarie.Text = bImmagine.Text
            bAnteVarie.Text = bAnteprima.Text

            gbAlarm.Text = Lang.CercaVoce("gbAlarm", gbAlarm.Text)
            Label13.Text = Lang.CercaVoce("label13", Label13.Text)
            Label18.Text = Lang.CercaVoce("label18", Label18.Text)
            Label19.Text = Lang.CercaVoce("label19", Label19.Text)
            Label26.Text = Lang.CercaVoce("label26", Label26.Text)
            Label27.Text = Lang.CercaVoce("label27", Label27.Text)
            Label20.Text = Lang.CercaVoce("label20", Label20.Text)
            Label21.Text = Lang.CercaVoce("label21", Label21.Text)
            Label28.Text = Lang.CercaVoce("label28", Label28.Text)
            Label29.Text = Lang.CercaVoce("label29", Label29.Text)
            Label23.Text = Lang.CercaVoce("label23", Label23.Text)
        End If

        ' Shared strings come from the Generali section, which is looked up whether or not the
        ' first section was found.
        If Lang.SetSection("Generali") = True Then
            mErr = Lang.CercaVoce("Errore", mErr)
            mMsgBoxCap = Lang.CercaVoce("MsgBoxCap", mMsgBoxCap)
            mNo = Lang.CercaVoce("No", mNo)

            Cancel_Button.Text = Lang.CercaVoce("bCancel", Cancel_Button.Text)
            ' Uses the same bCancel key as Cancel_Button; the other two delete buttons copy this
            ' caption afterwards.
            bCanc.Text = Lang.CercaVoce("bCancel", bCanc.Text)
            bCancProc.Text = bCanc.Text
            bCancVarie.Text = bCanc.Text

        End If
    End Sub

    ''' <summary>
    ''' Opens FormulaDlg seeded with the current formula and with the user, group list and input
    ''' list that this form holds, so the editor works from the same data.
    ''' </summary>
    Private Sub tbFormula_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles tbFormula.MouseClick
        Dim dlg As New FormulaDlg

        dlg.tbFormula.Text = tbFormula.Text
        dlg.Utente = mUtente
        dlg.ListaGruppi = mListaGruppi
        dlg.ListaIngressi = mListaIngressi
        If mLang IsNot Nothing Then
            dlg.UpdateLanguage(mLang)
        End If
        ' Only OK writes the edited formula back; any other result leaves tbFormula unchanged.
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            tbFormula.Text = dlg.tbFormula.Text
        End If
        ' Disposed explicitly because a form shown with ShowDialog is not disposed when it closes.
        dlg.Dispose()
    End Sub
End Class
