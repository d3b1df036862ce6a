' Stands in for the ST5520 insulation tester, which these machines lack: it answers the program's
' RS-232C commands, one line each, on standard input/output (start.sh puts it behind a pty).
Imports System.Globalization
Imports System.IO

Module Simulator
  ' Settings: path (capitals = short form), default, flags (P kept in panels, D/C firmware gates,
  ' Z zero allowed, H kept by *RST), then the allowed words or min:max:decimals.
  ReadOnly Table() As String = {
    ":VOLTage 500 P 25:1000:0", ":MOHM:RANGe AUTO P AUTO,2M,20M,200M,2000M,4000M",
    ":MOHM:AUTO:DCLear OFF PD ON,OFF", ":SPEed FAST P FAST,SLOW", ":TIMer 0.000 PZ 0.045:999.999:3",
    ":DELay 0.000 PZ 0.005:999.999:3", ":COMParator:MODE CONTINUE P CONTINUE,PASSSTOP,FAILSTOP,SEQUENCE",
    ":COMParator:BEEPer OFF P OFF,PASS,FAIL,END", ":COMParator:DELay OFF PC OFF,PASS,UFAIL,LFAIL",
    ":COMParator:DELay:TIME 0.1 PC 0.1:99.9:1", ":COMParator:LIMit OFF,OFF P LIMIT",
    ":CONTactcheck OFF - ON,OFF", ":SHORtcheck OFF - ON,OFF", ":SHORtcheck:TIME 0.000 Z 0.010:1.000:3",
    ":KEY:BEEPer ON - ON,OFF", ":DOUBleaction OFF - ON,OFF", ":DISPlay:CONTrast 50 - 0:100:0",
    ":DISPlay:BACKlight 3 - 0:3:0", ":SYSTem:LFRequency AUTO - AUTO,50,60", ":SYSTem:KLOCk OFF - ON,OFF",
    ":SYSTem:DATAout OFF - ON,OFF", ":AOUT:RANGe FULL - FULL,EACH", ":PROBe CONTINUE - CONTINUE,TRIGGER",
    ":IO:SIGNal SLOW - SLOW,FAST", ":IO:ILOCk OFF - ON,OFF", ":HEADer ON H ON,OFF"}
  ReadOnly Patterns As New List(Of String) From {":STARt", ":STOP", ":STATus", ":MEASure:CLEar",
    ":MEASure:MONItor", ":MEASure:RESult", ":TIMer:MONItor", ":CONTactcheck:RESult", ":SHORtcheck:RESult",
    ":PANel:SAVE", ":PANel:LOAD", ":PANel:NAME", ":PANel:CLEar"}
  ReadOnly Spec As New Dictionary(Of String, String())   ' long path -> default, flags, allowed
  ReadOnly Cur As New Dictionary(Of String, String)
  ReadOnly Panels(10) As Dictionary(Of String, String), Names(10) As String
  ''' <summary>
  ''' *IDN? answers with these values, which only the command-line options change, where the real
  ''' instrument reports its own model, serial number and firmware.
  ''' </summary>
  Dim Model As String = "ST5520", Serial As String = "123456789", Trigger As String = "", Version As Decimal = 1D
  ''' <summary>
  ''' Every reading is this one resistance, or an open circuit with --open, not a measurement: the
  ''' voltage, speed and test time never change the resistance it reports.
  ''' </summary>
  Dim Ohms As Double = 12.5, Open, Trace As Boolean
  Dim Esr As Integer
  ' A test runs on Clock from START; EndAt is the second it ended (-1 while measuring).
  ReadOnly Clock As New Stopwatch
  Dim Tested, ContFail, ShortFail As Boolean, EndAt As Double, Held As String
  Const Ramp = 0.5, Discharge = 0.3

  Function Main(args() As String) As Integer
    Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
    Try
      For i = 0 To args.Length - 1
        Select Case args(i)
          Case "--model" : i += 1 : Model = args(i)
          Case "--serial" : i += 1 : Serial = args(i)
          Case "--version" : i += 1 : Version = Decimal.Parse(args(i))
          Case "--resistance" : i += 1 : Ohms = Double.Parse(args(i))
          Case "--open" : Open = True
          Case "--trigger" : i += 1 : Trigger = args(i)
          Case "--trace" : Trace = True
          Case Else : Throw New ArgumentException(args(i))
        End Select
      Next
    Catch ex As Exception
      Console.Error.WriteLine("options: --model M --serial S --version X.YY --resistance MOHM --open --trigger FILE --trace")
      Return 2
    End Try
    For Each row In Table
      Dim f = row.Split(" "c)
      Patterns.Add(f(0))
      Spec(f(0).ToUpperInvariant()) = f.Skip(1).ToArray()
    Next
    Reset()
    Dim inp = Console.OpenStandardInput(), out As New StreamWriter(Console.OpenStandardOutput(), Text.Encoding.ASCII)
    Dim log As New StreamWriter(Console.OpenStandardError()) With {.AutoFlush = True}
    out.NewLine = vbCrLf
    Dim sb As New Text.StringBuilder, b As Integer
    Do
      Try
        b = inp.ReadByte()
      Catch ex As IOException
        b = -1
      End Try
      If b < 0 Then Return 0
      If b <> 13 AndAlso b <> 10 Then sb.Append(ChrW(b)) : Continue Do
      Dim line = sb.ToString().Trim()
      sb.Clear()
      If line = "" Then Continue Do
      Dim reply = Handle(line)
      If Trace Then log.WriteLine("< " & line & If(reply Is Nothing, "", "   > " & reply) & If(Esr = 0, "", "   ESR " & Esr))
      If reply IsNot Nothing Then out.WriteLine(reply) : out.Flush()
    Loop
  End Function

  Sub Reset()
    For Each kv In Spec
      If Not kv.Value(1).Contains("H") OrElse Not Cur.ContainsKey(kv.Key) Then Cur(kv.Key) = kv.Value(0)
    Next
    Tested = False : Held = Nothing : ContFail = False : ShortFail = False
  End Sub

  Function Fail(bit As Integer) As String
    Esr = Esr Or bit
    Return Nothing
  End Function

  ' Long path of a header such as ":COMP:LIMit": each keyword is its long form or a prefix of it
  ' no shorter than its short form.
  Function Canon(hdr As String) As String
    Dim t = hdr.TrimStart(":"c).Split(":"c)
    For Each p In Patterns
      Dim k = p.Substring(1).Split(":"c)
      If k.Length = t.Length AndAlso Enumerable.Range(0, k.Length).All(
        Function(i) t(i).Length >= k(i).Count(AddressOf Char.IsUpper) AndAlso k(i).ToUpperInvariant().StartsWith(t(i))) Then
        Return p.ToUpperInvariant()
      End If
    Next
    Return Nothing
  End Function

  Function Hd(key As String, v As String) As String
    Return If(Cur(":HEADER") = "ON", key & " " & v, v)
  End Function

  Function Handle(line As String) As String
    Poll()
    Dim q = line.IndexOf("?"c), s = line.IndexOf(" "c)
    Dim isQ = q >= 0 AndAlso (s < 0 OrElse q < s)
    Dim cut = If(isQ, q, If(s < 0, line.Length, s))
    Dim hdr = line.Substring(0, cut).ToUpperInvariant(), arg = line.Substring(Math.Min(line.Length, cut + 1)).Trim()
    If hdr.StartsWith("*") Then
      If isQ AndAlso hdr = "*IDN" Then Return String.Join(",", "BRILAVEL", Model, Serial, "V" & Version.ToString("0.00"))
      If isQ AndAlso hdr = "*ESR" Then
        Dim e = Esr
        Esr = 0
        Return CStr(e)
      End If
      If Not isQ AndAlso hdr = "*CLS" Then Esr = 0 : Return Nothing
      If Not isQ AndAlso hdr = "*RST" Then Reset() : Return Nothing
      Return Fail(32)
    End If
    Dim key = Canon(hdr)
    If key Is Nothing Then Return Fail(32)
    If Spec.ContainsKey(key) Then Return Setting(key, isQ, arg.ToUpperInvariant())
    Dim n As Integer, p = arg.Split(New Char() {","c}, 2), name = If(p.Length > 1, p(1).Trim().Trim(""""c), Nothing)
    If key.StartsWith(":PANEL") AndAlso Not (Integer.TryParse(p(0), n) AndAlso n >= 1 AndAlso n <= 10) Then Return Fail(16)
    Select Case key & If(isQ, "?", "")
      Case ":START"
        If Status() = 1 Then Return Fail(16)
        StartTest()
      Case ":STOP" : If Status() = 1 Then Finish(Clock.Elapsed.TotalSeconds)
      Case ":MEASURE:CLEAR" : If Status() <> 1 Then Held = Nothing : ContFail = False : ShortFail = False
      Case ":STATUS?" : Return CStr(Status())
      Case ":MEASURE:MONITOR?" : Return CStr(Monitor())
      Case ":TIMER:MONITOR?"
        Return If(Status() = 1, Clock.Elapsed.TotalSeconds, If(Held Is Nothing, 0, EndAt)).ToString("0.000")
      Case ":MEASURE:RESULT?"
        If Status() <> 1 Then Return If(Held, "0000E+10," & Judge(Nothing))
        Dim v = Value(Clock.Elapsed.TotalSeconds)
        Return v & "," & Judge(v)
      Case ":CONTACTCHECK:RESULT?" : Return If(Cur(":CONTACTCHECK") = "OFF", "OFF", If(ContFail, "LFAIL", "PASS"))
      Case ":SHORTCHECK:RESULT?" : Return If(Cur(":SHORTCHECK") = "OFF", "OFF", If(ShortFail, "FAIL", "PASS"))
      Case ":PANEL:SAVE?" : Return If(Panels(n) Is Nothing, "0", "1")
      Case ":PANEL:SAVE"
        If name IsNot Nothing AndAlso name.Length > 10 Then Return Fail(16)
        Panels(n) = Cur.Where(Function(kv) Spec(kv.Key)(1).Contains("P")).ToDictionary(Function(kv) kv.Key, Function(kv) kv.Value)
        If name IsNot Nothing Then Names(n) = name
      Case ":PANEL:LOAD"
        If Panels(n) Is Nothing Then Return Fail(16)
        For Each kv In Panels(n) : Cur(kv.Key) = kv.Value : Next
      Case ":PANEL:NAME"
        If Panels(n) Is Nothing OrElse name Is Nothing OrElse name.Length > 10 Then Return Fail(16)
        Names(n) = name
      Case ":PANEL:NAME?"
        If Panels(n) Is Nothing Then Return Fail(16)
        Return Hd(":PANEL:NAME", n & ",""" & Names(n) & """")
      Case ":PANEL:CLEAR" : Panels(n) = Nothing : Names(n) = ""
      Case Else : Return Fail(32)
    End Select
    Return Nothing
  End Function

  Function Setting(key As String, isQ As Boolean, a As String) As String
    Dim sp = Spec(key), fl = sp(1)
    If (fl.Contains("D") AndAlso Not (Version >= 2.02D AndAlso Version < 9D)) OrElse
       (fl.Contains("C") AndAlso Not (Version >= 9.1D AndAlso Version < 9.2D)) Then Return Fail(32)
    If isQ Then Return Hd(key, Cur(key))
    Dim v As String = Nothing, x As Decimal
    If sp(2) = "LIMIT" Then
      Dim p = a.Split(","c).Select(Function(w) w.Trim()).ToArray()
      If p.Length <> 2 Then Return Fail(16)
      For i = 0 To 1
        If p(i) = "OFF" Then Continue For
        If Not Decimal.TryParse(p(i), NumberStyles.Float, Nothing, x) OrElse x < 0 OrElse x > 9999000000D Then Return Fail(16)
        x /= 1000000D
        Dim d = If(x < 10, 3, If(x < 100, 2, If(x < 1000, 1, 0)))
        p(i) = Trunc(x, d) & "E+06"
      Next
      v = String.Join(",", p)
    ElseIf sp(2).Contains(":") Then
      Dim m = sp(2).Split(":"c)
      If Decimal.TryParse(a, NumberStyles.Float, Nothing, x) Then
        v = Trunc(x, CInt(m(2)))
        x = CDec(v)
        If Not ((x = 0 AndAlso fl.Contains("Z")) OrElse (x >= CDec(m(0)) AndAlso x <= CDec(m(1)))) Then v = Nothing
      End If
    ElseIf sp(2).Split(","c).Contains(a) AndAlso (key <> ":MOHM:RANGE" OrElse Not a.EndsWith("000M") OrElse a = Fifth()) Then
      v = a
    End If
    If v Is Nothing Then Return Fail(16)
    Cur(key) = v
    ' A changed voltage moves a fifth range that no longer exists to the one that does.
    Dim r = Cur(":MOHM:RANGE")
    If r.EndsWith("000M") AndAlso r <> Fifth() Then Cur(":MOHM:RANGE") = If(Fifth() = "", "200M", Fifth())
    Return Nothing
  End Function

  Function Trunc(x As Decimal, d As Integer) As String
    Return (Decimal.Truncate(x * CDec(10 ^ d)) / CDec(10 ^ d)).ToString("F" & d)
  End Function

  Function Fifth() As String
    Dim v = CInt(Cur(":VOLTAGE"))
    Return If(v < 100, "", If(v < 500, "2000M", "4000M"))
  End Function

  ' The trigger file stands for a start signal on the I/O connector; the timer and the PASS STOP /
  ' FAIL STOP modes end a running test.
  Sub Poll()
    If Trigger <> "" AndAlso File.Exists(Trigger) Then
      Try
        File.Delete(Trigger)
      Catch ex As IOException
      End Try
      If Status() <> 1 Then StartTest()
    End If
    If Status() <> 1 Then Return
    Dim t = Clock.Elapsed.TotalSeconds, tm = CDbl(Cur(":TIMER")), dl = CDbl(Cur(":DELAY"))
    If tm > 0 AndAlso t >= tm Then Finish(tm) : Return
    Dim mode = Cur(":COMPARATOR:MODE"), j = Judge(Value(t))
    If t >= If(dl = 0, Ramp, dl) AndAlso ((mode = "PASSSTOP" AndAlso j = "PASS") OrElse (mode = "FAILSTOP" AndAlso j.EndsWith("FAIL"))) Then Finish(t)
  End Sub

  Function Status() As Integer
    If Not Tested Then Return 0
    If EndAt < 0 Then Return 1
    Return If(Clock.Elapsed.TotalSeconds < EndAt + Discharge, 2, 0)
  End Function

  Sub StartTest()
    Tested = True : EndAt = -1 : Clock.Restart()
    ContFail = Cur(":CONTACTCHECK") = "ON" AndAlso Open
    ShortFail = Cur(":SHORTCHECK") = "ON" AndAlso Not Open AndAlso Ohms < 0.01
    If ContFail OrElse ShortFail Then Finish(0)
  End Sub

  Sub Finish(t As Double)
    EndAt = t
    Dim v = Value(t)
    Held = v & "," & Judge(v)
  End Sub

  ' Output voltage: ramps up to the set voltage, and down again while discharging.
  Function Monitor() As Integer
    Dim v = CDbl(Cur(":VOLTAGE")), t = Clock.Elapsed.TotalSeconds
    Select Case Status()
      Case 1 : Return CInt(Math.Floor(v * Math.Min(1, t / Ramp)))
      Case 2 : Return CInt(Math.Floor(v * Math.Min(1, EndAt / Ramp) * (1 - (t - EndAt) / Discharge)))
    End Select
    Return 0
  End Function

  ' Reading at t seconds: --resistance with four digits in the range
  ' (auto: the smallest that holds it), 9999E+06 over it, 0000E+06 under it, 0000E+10 on a failed check.
  Function Value(t As Double) As String
    If ContFail OrElse ShortFail Then Return "0000E+10"
    Dim r = If(Open, Double.PositiveInfinity, Ohms)
    Dim tops = {2.0, 20.0, 200.0, If(Fifth() = "2000M", 2000.0, 4000.0)}, last = If(Fifth() = "", 2, 3)
    Dim rng = Cur(":MOHM:RANGE"), i = If(rng.EndsWith("000M"), 3, Array.IndexOf({"2M", "20M", "200M"}, rng))
    If i < 0 Then i = Math.Min(last, tops.Count(Function(top) r > top))
    If r > tops(i) Then Return "9999E+06"
    Dim m = Math.Round(r, 3 - i, MidpointRounding.AwayFromZero)
    Return If(m = 0, "0000", m.ToString("F" & (3 - i))) & "E+06"
  End Function

  Function Judge(v As String) As String
    Dim lim = Cur(":COMPARATOR:LIMIT").Split(","c)
    If lim(0) = "OFF" AndAlso lim(1) = "OFF" Then Return "OFF"
    If v Is Nothing OrElse v.EndsWith("E+10") Then Return "NOCOMP"
    Dim x = If(v = "9999E+06", Decimal.MaxValue, Decimal.Parse(v, NumberStyles.Float))
    Dim u = lim(0) <> "OFF" AndAlso x > Decimal.Parse(lim(0), NumberStyles.Float)
    Dim l = lim(1) <> "OFF" AndAlso x < Decimal.Parse(lim(1), NumberStyles.Float)
    Return If(u AndAlso l, "ULFAIL", If(u, "UFAIL", If(l, "LFAIL", "PASS")))
  End Function
End Module
