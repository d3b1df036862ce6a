Imports Messages = ST5520SampleApplication.My.Resources.Resources

''' <summary>The rules the jobs rest on: firmware gates, the set-and-check error path, the
''' comparator limit format, and the decoding of results.</summary>
Public Class RuleTests

    ''' <summary>
    ''' Each tuple gives a firmware version, then the expected answers for comparator delay, range
    ''' auto clear and new CPU. The cases bracket each boundary: 9.1 to 9.19 enable only the
    ''' comparator delay, and 2.02 to 8.99 enable range auto clear. New CPU holds from 2.0 to 8.99,
    ''' at 9.6, and again from 9.62, but not at 9.61.
    ''' </summary>
    <Fact>
    Public Sub FirmwareGates_FollowTheVersionRanges()
        Run(Sub()
                Dim cases = {(1.0, False, False, False), (2.0, False, False, True), (2.02, False, True, True),
                             (8.99, False, True, True), (9.0, False, False, False), (9.1, True, False, False),
                             (9.19, True, False, False), (9.2, False, False, False), (9.6, False, False, True),
                             (9.61, False, False, False), (9.62, False, False, True)}
                For Each c In cases
                    ' The gates read the shared Variable.version, so setting it directly is enough
                    ' and no connection is needed.
                    Variable.version = c.Item1
                    Assert.True(Equals(c.Item2, Main.IsCompDelayEnable()), "comparator delay at " & c.Item1)
                    Assert.True(Equals(c.Item3, Main.IsRangeAutoClearSettingEnable()), "range auto clear at " & c.Item1)
                    Assert.True(Equals(c.Item4, Main.IsNewCPU()), "new CPU at " & c.Item1)
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub ComparatorDelay_OnFirmware91_IsShownAndSetWithTheOldTimeFormat()
        Run(Sub()
                ' Version 9.15 falls in the 9.1 to 9.19 range where the first test expects the
                ' comparator delay control.
                Fresh("--version", "9.15")
                Connect()
                Assert.True(Main.Cbx_compdelay.Visible)
                ' The shown item "U.FAIL" must reach the instrument as "UFAIL", as the query below
                ' checks.
                Main.Cbx_compdelay.SelectedItem = "U.FAIL"
                ' Answering returns the error messages raised while the action runs. An empty
                ' result means the setting was taken.
                Assert.Empty(Answering(Sub() Main.Nud_compdelay.Value = 2.5D))
                Assert.Equal(":COMPARATOR:DELAY UFAIL", Ask(":COMP:DEL?"))
                Assert.Equal(":COMPARATOR:DELAY:TIME 2.5", Ask(":COMP:DEL:TIME?"))
            End Sub)
    End Sub

    <Fact>
    Public Sub SetAndCheck_AValueTheInstrumentDoesNotTakeShowsItsError()
        Run(Sub()
                Fresh()
                Connect()
                ' 250.5 is rejected, so exactly the voltage error message comes back and the
                ' queried voltage differs from the requested one.
                Assert.Equal({Messages.ErrSetVoltage}, Answering(Sub() Main.Nud_voltage.Value = 250.5D))
                Assert.NotEqual(":VOLTAGE 250.5", Ask(":VOLT?"))
            End Sub)
    End Sub

    <Fact>
    Public Sub ComparatorLimits_KeepFourSignificantFigures()
        Run(Sub()
                Fresh()
                Connect()
                Main.Cbx_comp_upper.SelectedItem = "ON"
                Main.Cbx_comp_lower.SelectedItem = "ON"
                ' Limits go out with four significant figures and an E+06 suffix. For example
                ' 123.4 stays "123.4", 12.5 becomes "12.50", 5.5 becomes "5.500" and 0 becomes
                ' "0.000".
                For Each c In {(9990D, 2500D, "9990E+06,2500E+06"), (123.4D, 12.5D, "123.4E+06,12.50E+06"), (5.5D, 0D, "5.500E+06,0.000E+06")}
                    Main.Nud_comp_upper.Value = c.Item1
                    Main.Nud_comp_lower.Value = c.Item2
                    Assert.Empty(Answering(Sub() Main.Btn_comp_set.PerformClick()))
                    Assert.Equal(":COMPARATOR:LIMIT " & c.Item3, Ask(":COMP:LIM?"))
                Next
                ' After the last case (5.5, shown as 5.500) the upper control is left with three
                ' decimal places.
                Assert.Equal(3, Main.Nud_comp_upper.DecimalPlaces)
                ' With the lower limit switched off, "OFF" is sent in its place instead of a
                ' number.
                Main.Cbx_comp_lower.SelectedItem = "OFF"
                Main.Btn_comp_set.PerformClick()
                Assert.Equal(":COMPARATOR:LIMIT 5.500E+06,OFF", Ask(":COMP:LIM?"))
            End Sub)
    End Sub

    <Fact>
    Public Sub Results_AreDecodedAsTheInstrumentReportsThem()
        Run(Sub()
                ' ConvMeasData takes the value, the comparator field and the contact field.
                ' 9999E+06 decodes as over range and 0000E+06 as under range. With E+10 the
                ' comparator and contact fields pick the contact or short label, or empty text
                ' when both pass. Any other value passes through unchanged.
                For Each c In {("9999E+06", "PASS", "PASS", "Over.F"), ("0000E+06", "PASS", "PASS", "Under.F"),
                               ("0000E+10", "HFAIL", "PASS", "ContHi"), ("0000E+10", "LFAIL", "PASS", "ContLo"),
                               ("0000E+10", "HLFAIL", "FAIL", "ContHL"), ("0000E+10", "PASS", "FAIL", "Short"),
                               ("0000E+10", "PASS", "PASS", ""), ("12.50E+06", "PASS", "PASS", "12.50E+06")}
                    Assert.Equal(c.Item4, CallPrivate("ConvMeasData", c.Item1, c.Item2, c.Item3))
                Next
                ' "OFF" and an empty string both show as dashes in gray. Each fail state is red
                ' and PASS is green.
                For Each c In {("OFF", "----", Drawing.Color.Gray), ("PASS", "PASS", Drawing.Color.Green),
                               ("NOCOMP", "NOCOMP", Drawing.Color.Gray), ("UFAIL", "U.FAIL", Drawing.Color.Red),
                               ("LFAIL", "L.FAIL", Drawing.Color.Red), ("ULFAIL", "UL.FAIL", Drawing.Color.Red),
                               ("", "----", Drawing.Color.Gray)}
                    Assert.Equal(c.Item2, CallPrivate("ConvCompData", c.Item1))
                    Assert.Equal(c.Item3, CallPrivate("GetCompColor", c.Item1))
                Next
            End Sub)
    End Sub

    <Fact>
    Public Sub Test_WithAnOpenProbe_ReportsTheContactCheckFailure()
        Run(Sub()
                Fresh("--open")
                Connect()
                Settings.StartCheck = False
                Main.Cbx_contactcheck.SelectedItem = "ON"
                Main.Cbx_timer.SelectedItem = "ON"
                Main.Nud_timer.Value = 1
                Main.Btn_start.PerformClick()
                ' WaitFor returns True once the start button is enabled again, which marks the end
                ' of the one-second timed run.
                Assert.True(WaitFor(Function() Main.Btn_start.Enabled))
                ' Column 3 of the first row holds the decoded result. A contact failure decodes to
                ' one of the "Cont" labels checked above.
                Assert.StartsWith("Cont", CStr(Main.Dgv_measure.Item(3, 0).Value))
            End Sub)
    End Sub

End Class
