''' <summary>
''' Unit conversions, checks and lookups of PublicFunction.
''' </summary>
Public Class PublicFunctionTests
    ''' <summary>
    ''' Fresh in the constructor resets every unit to 1, so each test starts in mg/dL, mmHg and kg.
    ''' </summary>
    Private ReadOnly Settings As Global.Teldalor.My.MySettings = Global.Teldalor.My.MySettings.Default

    Public Sub New()
        Fresh()
    End Sub

    <Fact>
    Public Sub GlucoseConvertsBetweenMgAndMmol()
        ' A factor of 18 fits these: 140/18 ≈ 7.78 gives 7.8, and 5.5 × 18 gives 99. In unit 1,
        ' neither chFormValue_BG nor BGValueTransfer with False changes the value.
        Assert.Equal(7.8F, BGValue1(140))
        Assert.Equal(99.0F, BGValue2(5.5F))
        Assert.Equal(140.0F, chFormValue_BG(140))
        Assert.Equal(160.0F, BGValueTransfer(160, False))
        Settings.SBGUnit = 2
        ' In unit 2, 80 shows as 4.4. BGValueTransfer gives 8.9 for 160 (160/18 ≈ 8.89) whichever
        ' flag it is passed.
        Assert.Equal(4.4F, chFormValue_BG(80))
        Assert.Equal(8.9F, BGValueTransfer(160, True))
        Assert.Equal(8.9F, BGValueTransfer(160, False))
    End Sub

    <Fact>
    Public Sub PressureConvertsBetweenMmHgAndKPa()
        Assert.Equal(120.0F, chFormValue_BP(120))
        Assert.Equal(120.0F, chDBValue_BP(120))
        Settings.SBPUnit = 2
        Assert.Equal(16.0F, chFormValue_BP(120))
        ' 16 kPa goes back to 120 mmHg within one decimal place.
        Assert.Equal(120.0, chDBValue_BP(16), 1)
    End Sub

    <Fact>
    Public Sub WeightShowsWholeInEitherUnit()
        Assert.Equal(68.0F, chFormValue_Weight(68.04F))
        Assert.Equal(68.0F, chDBValue_Weight(68))
        Settings.SWeightUnit = 2
        ' Weight shows whole numbers. 68.04 kg is 150 lb (68.04 × 2.2046 ≈ 150.0), and 150 lb goes
        ' back to 68.04 kg within two places.
        Assert.Equal(150.0F, chFormValue_Weight(68.04F))
        Assert.Equal(68.04, chDBValue_Weight(150), 2)
    End Sub

    <Fact>
    Public Sub RangeCheckTakesNumbersWithinBothBounds()
        ' Both bounds are inclusive, and decimals pass. Out-of-range, non-numeric and empty text
        ' are refused.
        Assert.True(CheckTypeAndRange2("0", 0, 11))
        Assert.True(CheckTypeAndRange2("11", 0, 11))
        Assert.True(CheckTypeAndRange2("5.5", 0, 11))
        Assert.False(CheckTypeAndRange2("12", 0, 11))
        Assert.False(CheckTypeAndRange2("-1", 0, 11))
        Assert.False(CheckTypeAndRange2("abc", 0, 11))
        Assert.False(CheckTypeAndRange2("", 0, 11))
    End Sub

    <Fact>
    Public Sub TimesFormatAs24HourText()
        ' Times come out zero-padded and in 24 hours, so comparing them as text orders them as
        ' times.
        Assert.Equal("18:05", FormatTime(#6:05:00 PM#))
        Assert.True(FormatTime(#9:00:00 AM#) < FormatTime(#10:00:00 AM#))
    End Sub

    <Fact>
    Public Sub LabelsAndCodesLookUpInTheirLanguage()
        ' A missing entry gives an empty string, and an unknown label gives code 0.
        Assert.Equal("zh-TW", getGroupContext("en", "Language", 2))
        Assert.Equal("睡前", getGroupContext("zh-TW", "slot", 8))
        Assert.Equal("", getGroupContext("en", "slot", 9))
        Assert.Equal(2, getGroupCde("en", "BGUnit", "MMOL/L"))
        Assert.Equal(0, getGroupCde("en", "BGUnit", "g/L"))
    End Sub

    <Fact>
    Public Sub ControlsAreFoundByNameAtAnyDepth()
        ' The search goes down through nested containers to find a control, and it gives Nothing
        ' when no control has that name.
        Dim panel As New UserProfile("", UserProfile.UserProfileType.AddNew)
        Assert.Same(panel.DTP_Time3_B, GetFormControlByName(panel.TableLayoutPanel2, "DTP_Time3_B"))
        Assert.Same(panel.TB_Weight, GetFormControlByName(panel, "TB_Weight"))
        Assert.Null(GetFormControlByName(panel, "DTP_Time9"))
    End Sub
End Class
