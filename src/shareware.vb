' Enforces a seven-day trial when Share is set. The first-run date is stored, character-shifted,
' as value "25" under two registry keys. Each later call compares the two copies and counts the
' days left. It then either shows the remaining time or announces expiry and closes the
' application. CodePW and DecodePW are the inverse pair that write and read the stored date.
Option Strict Off
Option Explicit On
Module shareware
	Public Share As Boolean
	Public Demo As Boolean
    Public Sub ShareReg()
        ' With On Error Resume Next, any failing registry or conversion call is skipped and
        ' execution continues with the following line.
        On Error Resume Next
        If Share = False Then Exit Sub
        Dim Ende, ProzessGruppe, CLSID, CLSID_NEW As InTheHand.Win32.RegistryKey
        Dim AufNeu, AktRegNa As String
        Dim X, B As Object
        Dim PartLongTime As Object = "25"
        Dim PartLongAbstand As Object = 7
        Dim DateOldReg, DateNewReg As Date
        Dim Datevergleich As Object
        Dim Meld As Object
        ProzessGruppe = InTheHand.Win32.Registry.LocalMachine.OpenSubKey("Software", True)
        ProzessGruppe.CreateSubKey("Telvotra")
        Ende = InTheHand.Win32.Registry.LocalMachine.OpenSubKey("Software\Telvotra", True)
        CLSID = InTheHand.Win32.Registry.ClassesRoot.OpenSubKey("CLSID", True)
        CLSID.CreateSubKey("{2ACAB547-4DB5-4d04-846C-486955B4C149}")
        CLSID_NEW = InTheHand.Win32.Registry.ClassesRoot.OpenSubKey("CLSID\{2ACAB547-4DB5-4d04-846C-486955B4C149}", True)
        ' Both copies read "0" when the value is absent. If only one copy is missing, the two
        ' differ and the code falls through to the expiry message.
        AufNeu = CStr(Ende.GetValue(CStr(PartLongTime), "0"))
        AktRegNa = CStr(CLSID_NEW.GetValue(CStr(PartLongTime), "0"))
        ' Both copies are written together, so a first run always leaves them equal.
        If AufNeu = "0" Then
            'Bestimmen des ersten Aufstartens
            X = CodePW(FormatDateTime(Now, DateFormat.ShortDate))
            Ende.SetValue(CStr(PartLongTime), X)
            AufNeu = CStr(Ende.GetValue(CStr(PartLongTime)))
            CLSID_NEW.SetValue(CStr(PartLongTime), X)
            AktRegNa = CStr(CLSID_NEW.GetValue(CStr(PartLongTime)))
        End If
        ' Example: for a date stored today, DateNewReg is seven days ahead, Datevergleich is 7 and
        ' the message says "8 days". Seven days later Datevergleich is 0 and "today" is shown. A
        ' negative count, or one above seven, leads to expiry.
        If AufNeu = AktRegNa Then
            DateOldReg = CDate(DecodePW(AufNeu))
            DateNewReg = DateAdd(DateInterval.Day, CDbl(PartLongAbstand), DateOldReg)
            Datevergleich = DateDiff(DateInterval.Day, Today, DateNewReg, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1)
            If (Datevergleich >= 0) And (Datevergleich <= PartLongAbstand) Then
                'Abfrage des Datumsabstands
                If cerun402.Sprache = 0 Then B = (Datevergleich + 1) & " Tage"
                If cerun402.Sprache = 1 Then B = (Datevergleich + 1) & " days"
                If cerun402.Sprache = 0 Then If Datevergleich = 0 Then B = " Heute"
                If cerun402.Sprache = 1 Then If Datevergleich = 0 Then B = " today"
                If cerun402.Sprache = 0 Then Meld = "Dies ist eine " & PartLongAbstand & "-Tage-Demoversion, es sind alle Funktionen verfügbar. Sie können das Programm noch " & B & " benutzen. Wenn Ihnen das Programm gefällt, dann können Sie es auf www.torvirel.example kaufen."
                If cerun402.Sprache = 1 Then Meld = "This is a " & PartLongAbstand & "-days demo version, all functions available. You still can use the program " & B & ". If you like the program, then you can buy it at www.torvirel.example/asp/en."
                MsgBox(Meld, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Demo...")
                Exit Sub
            End If
        End If
99:
        ' Reached when the copies differ or the day count lies outside 0 to 7.
        If cerun402.Sprache = 0 Then Meld = "Die " & PartLongAbstand & "-Tage Demo ist abgelaufen. Wenn Ihnen das Programm gefällt, dann können Sie es auf www.torvirel.example kaufen."
        If cerun402.Sprache = 1 Then Meld = "The " & PartLongAbstand & "-days demo has expired. If you like the program, then you can buy it at www.torvirel.example/asp/en."
        MsgBox(Meld, MsgBoxStyle.Information + MsgBoxStyle.OKOnly, "Demo...")
        Application.Exit()
    End Sub
	''' <summary>
	''' Subtracts 128 from each character code, undoing CodePW.
	''' </summary>
	Public Function DecodePW(ByVal Pw As Object) As Object
		On Error Resume Next
		Dim X As Object
		Dim Y As Object = ""
		For X = 1 To Len(Pw)
			Y = Y & Chr(Asc(Mid(CStr(Pw), CInt(X), 1)) - 128)
		Next X
		DecodePW = Y
	End Function
	''' <summary>
	''' Adds 128 to each character code, so DecodePW restores the original text.
	''' </summary>
	Public Function CodePW(ByVal Pw As Object) As Object
		On Error Resume Next
		Dim X As Object
		Dim Y As Object = ""
		For X = 1 To Len(Pw)
			Y = Y & Chr(Asc(Mid(CStr(Pw), CInt(X), 1)) + 128)
		Next X
		CodePW = Y
	End Function
End Module
