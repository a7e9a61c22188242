Public Class frmSettings

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    'Com port gestito da consentire solo mentre si sincronizza
    My.Settings.active_com_only_sync = rdbActCom2.Checked
    'Scelta modalità sincronizzazione ogni tot ore o ad una determinata ora
    If rdbSyncMode0.Checked Then
      ' The codes are 0 manual, 1 every N hours, 2 at a set hour; rdbSyncMode0 maps to 1.
      My.Settings.mode_auto_sync = 1
    ElseIf rdbSyncMode1.Checked Then
      My.Settings.mode_auto_sync = 2
    Else
      My.Settings.mode_auto_sync = 0
    End If
    If rdbPosTC.Checked Then
      My.Settings.timeCorrectionPos = True
    Else
      My.Settings.timeCorrectionPos = False
    End If
    'Salva Settings e riavvia il programma
    My.Settings.Save()
    ' Save must run first, because the restart ends this process and the new values only take
    ' effect on the next launch.
    Application.Restart()
  End Sub

  Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    ' The bound controls have already written into My.Settings on each change, so Reload is what
    ' discards those edits.
    My.Settings.Reload()
    Me.Close()
  End Sub

  Private Sub frmSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    For i As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1
      ccbCOMimp.Items.Add(My.Computer.Ports.SerialPortNames(i))
    Next
    'Decide il comportamento della COM tra le seguenti modalità
    'G+S : Gestisce i dati della gps e permette la sincronizzazione
    'S: Permette solo la sincronizzazione
    If My.Settings.active_com_only_sync Then
      rdbActCom2.Checked = True
    Else
      rdbActCom1.Checked = True
    End If
    'Correzione dell'orario (valore positivo/negativo)
    If My.Settings.timeCorrectionPos Then
      rdbPosTC.Checked = True
    Else
      rdbNegTC.Checked = True
    End If
    'Tre tipi di modalità automatica 
    'Manuale ovvero sincronizzazione solo su richiesta o all'avvio
    'Sincronizzazione su base oraria ovvero ogni tot ore del giorno
    'Sincronizzazione su base giornaliera ovvero ad un'ora stabilita per tutti i giorni della settimana
    Select Case My.Settings.mode_auto_sync
      ' Any other stored value leaves no sync option checked, and Save then writes 0.
      Case 0
        rdbManual.Checked = True
      Case 1
        rdbSyncMode0.Checked = True
      Case 2
        rdbSyncMode1.Checked = True
    End Select
  End Sub
End Class
