Namespace PICProg4U
Partial Module Device


#Region "デバイス関連"

    ''' <summary>
    ''' デバイスIDを検索し、デバイス名・ファミリー名をセットする
    '''  ※DevNameTmp にデバイス名、FamilyTmpにファミリー名をセットする
    ''' </summary>
    Private Function デバイスＩＤ検索() As String

        ' j is the digit count handed to Dec2Hex in the messages below. It stays at its Integer
        ' default of 0 when Core is not 14, 16 or 24.
        Dim j As Integer

        ' Both outputs are cleared before matching starts. The no-match check below tests
        ' DevNameTmp = "", and an unknown ID or unsupported core must not keep the family left
        ' from an earlier call.
        DevNameTmp = ""
        ' DevNameTmp and FamilyTmp are not declared in this function, so both results live in
        ' module-level state that outlasts the call. Callers can read FamilyTmp afterwards, and
        ' the name also comes back as the return value. The inputs are Core, DeviceIDTemp,
        ' DeviceIDmask, DevName and Family, and the function reads them but never writes them.
        FamilyTmp = 0

        ' Core is tested in three separate If blocks, and only 14, 16 and 24 are handled. Any
        ' other value skips all matching, leaves DevNameTmp empty and goes straight to the
        ' no-match message.
        If Core = 14 Then  ' 14ビット・コアの場合の処理

            ' PIC16F is the default family for this core. The cases override it only for PIC16C
            ' and PIC12F parts, and Case Else puts it back to 0.
            FamilyTmp = PIC16F

            ' Only the bits inside DeviceIDmask take part in the match, so raw IDs that differ
            ' only outside the mask give the same name.
            Select Case (DeviceIDTemp And DeviceIDmask)
                ' Select Case works out the masked value once and compares it with each Case from
                ' the top. Only the first equal Case runs. For example, a masked value of &HA0
                ' sets "PIC16F72", and because this Case does not touch the family, FamilyTmp
                ' keeps the PIC16F default assigned just before the Select.
                Case &HA0
                    DevNameTmp = "PIC16F72"

                ' Masked &H100 is one of the few 14-bit IDs that override the family. The name
                ' becomes "PIC16C926" and FamilyTmp moves from the PIC16F default to PIC16C, which
                ' is the value the caller finds in FamilyTmp after a non-empty return.
                Case &H100
                    DevNameTmp = "PIC16C926"
                    FamilyTmp = PIC16C


                Case &H140
                    DevNameTmp = "PIC16C925"
                    FamilyTmp = PIC16C


                ' Masked &H460 gives "PIC12F683" with family PIC12F. Because the default written
                ' before the Select is PIC16F, each Case that should report PIC12F in this block
                ' has to assign it itself.
                Case &H460
                    DevNameTmp = "PIC12F683"
                    FamilyTmp = PIC12F


                ' From here on, the Cases that assign only a name rely entirely on the PIC16F
                ' default. A new 14-bit part from another family needs its own FamilyTmp line in
                ' its Case, or it will report PIC16F.
                Case &H4A0
                    DevNameTmp = "PIC16F685"


                Case &H4C0
                    DevNameTmp = "PIC16F818"


                Case &H4E0
                    DevNameTmp = "PIC16F819"


                Case &H560
                    DevNameTmp = "PIC16F84A"


                Case &H600
                    DevNameTmp = "PIC16F73"


                Case &H620
                    DevNameTmp = "PIC16F74"


                Case &H640
                    DevNameTmp = "PIC16F76"


                Case &H660
                    DevNameTmp = "PIC16F77"


                ' &H720 gives "PIC16F87" and &H760 gives "PIC16F88". Like most Cases in this
                ' block, they inherit PIC16F as their family.
                Case &H720
                    DevNameTmp = "PIC16F87"


                Case &H760
                    DevNameTmp = "PIC16F88"


                Case &H7A0
                    DevNameTmp = "PIC16F627"


                Case &H7C0
                    DevNameTmp = "PIC16F628"


                Case &H8E0
                    DevNameTmp = "PIC16F872"


                Case &H920
                    DevNameTmp = "PIC16F874"


                Case &H960
                    DevNameTmp = "PIC16F873"


                Case &H9A0
                    DevNameTmp = "PIC16F877"


                Case &H9E0
                    DevNameTmp = "PIC16F876"


                Case &HBA0
                    DevNameTmp = "PIC16F737"


                Case &HBE0
                    DevNameTmp = "PIC16F747"


                ' The four PIC16CR entries at &HC00, &HC40, &HC80 and &HCC0 all assign PIC16C.
                ' That is the same family value as the PIC16C92x entries, so FamilyTmp alone does
                ' not tell the CR parts from the others.
                Case &HC00
                    DevNameTmp = "PIC16CR76"
                    FamilyTmp = PIC16C


                Case &HC40
                    DevNameTmp = "PIC16CR77"
                    FamilyTmp = PIC16C


                Case &HC80
                    DevNameTmp = "PIC16CR73"
                    FamilyTmp = PIC16C


                Case &HCC0
                    DevNameTmp = "PIC16CR74"
                    FamilyTmp = PIC16C


                Case &HD00
                    DevNameTmp = "PIC16F870"


                Case &HD20
                    DevNameTmp = "PIC16F871"


                Case &HDE0
                    DevNameTmp = "PIC16F777"


                Case &HE00
                    DevNameTmp = "PIC16F876A"


                Case &HE20
                    DevNameTmp = "PIC16F877A"


                Case &HE40
                    DevNameTmp = "PIC16F873A"


                Case &HE60
                    DevNameTmp = "PIC16F874A"


                Case &HEA0
                    DevNameTmp = "PIC16F767"


                ' &HF80, &HFA0 and &HFC0 form a run of PIC12F entries, and each one sets PIC12F
                ' itself. For masked &HFC0 the result is "PIC12F675" with FamilyTmp equal to
                ' PIC12F.
                Case &HF80
                    DevNameTmp = "PIC12F629"
                    FamilyTmp = PIC12F


                Case &HFA0
                    DevNameTmp = "PIC12F635"
                    FamilyTmp = PIC12F


                Case &HFC0
                    DevNameTmp = "PIC12F675"
                    FamilyTmp = PIC12F


                ' The Case values in this 14-bit block are kept in ascending order. That makes it
                ' easy to check that a new ID is not already listed. A duplicate Case value would
                ' never be reached, because the earlier equal Case always wins.
                Case &H1040
                    DevNameTmp = "PIC16F627A"


                Case &H1060
                    DevNameTmp = "PIC16F628A"


                Case &H1080
                    DevNameTmp = "PIC16F684"


                Case &H10A0
                    ' Two parts answer with this same ID, so the ID alone cannot tell them apart.
                    ' DevName selects the exact part when it names one of them. Otherwise the
                    ' combined name is returned, which is not empty and therefore still counts as
                    ' a match below.
                    If DevName = "PIC16F636" Then
                        ' For example, masked &H10A0 with DevName "PIC16F636" returns "PIC16F636".
                        ' The test is a plain string equality against DevName, so any spelling
                        ' other than the exact name falls through to the combined name.
                        DevNameTmp = "PIC16F636"
                    ElseIf DevName = "PIC16F639" Then
                        DevNameTmp = "PIC16F639"
                    Else
                        ' With any other DevName, including "", the result is "PIC16F636/639".
                        ' FamilyTmp stays PIC16F, because no branch of this Case touches the
                        ' family.
                        DevNameTmp = "PIC16F636/639"
                    End If


                Case &H10C0
                    DevNameTmp = "PIC16F630"


                Case &H10E0
                    DevNameTmp = "PIC16F676"


                Case &H1100
                    DevNameTmp = "PIC16F648A"


                Case &H1140
                    DevNameTmp = "PIC16F716"


                Case &H1180
                    DevNameTmp = "PIC16F688"


                ' &H1200 and &H1220, and likewise &H1240 and &H1260, are neighbouring IDs that
                ' differ in a single bit. Both pairs keep the PIC16F default, so the two parts in
                ' each pair differ only by name.
                Case &H1200
                    DevNameTmp = "PIC16F785"


                Case &H1220
                    DevNameTmp = "PIC16HV785"


                Case &H1240
                    DevNameTmp = "PIC16F616"


                Case &H1260
                    DevNameTmp = "PIC16HV616"


                Case &H1320
                    DevNameTmp = "PIC16F687"


                Case &H1340
                    DevNameTmp = "PIC16F689"


                ' Masked &H1360 yields "PIC12F617". This Case assigns no family, so FamilyTmp for
                ' this name is the PIC16F default set before the Select.
                Case &H1360
                    DevNameTmp = "PIC12F617"


                Case &H1380
                    DevNameTmp = "PIC16F917"


                Case &H13A0
                    DevNameTmp = "PIC16F916"


                Case &H13C0
                    DevNameTmp = "PIC16F914"


                Case &H13E0
                    DevNameTmp = "PIC16F913"


                Case &H1400
                    DevNameTmp = "PIC16F690"


                Case &H1420
                    DevNameTmp = "PIC16F631"


                Case &H1440
                    DevNameTmp = "PIC16F677"


                Case &H1460
                    DevNameTmp = "PIC16F946"


                ' The &H1800–&H1880 run and the &H1900–&H1980 run pair each F part with its LF
                ' counterpart at an offset of &H100. For example, &H1800 gives "PIC16F727" and
                ' &H1900 gives "PIC16LF727", both with family PIC16F.
                Case &H1800
                    DevNameTmp = "PIC16F727"


                Case &H1820
                    DevNameTmp = "PIC16F726"


                Case &H1840
                    DevNameTmp = "PIC16F724"


                Case &H1860
                    DevNameTmp = "PIC16F723"


                Case &H1880
                    DevNameTmp = "PIC16F722"


                Case &H1900
                    DevNameTmp = "PIC16LF727"


                Case &H1920
                    DevNameTmp = "PIC16LF726"


                Case &H1940
                    DevNameTmp = "PIC16LF724"


                Case &H1960
                    DevNameTmp = "PIC16LF723"


                Case &H1980
                    DevNameTmp = "PIC16LF722"


                Case &H2020
                    DevNameTmp = "PIC16F883"


                Case &H2040
                    DevNameTmp = "PIC16F884"


                Case &H2060
                    DevNameTmp = "PIC16F886"


                Case &H2080
                    DevNameTmp = "PIC16F887"


                ' &H2100 maps to "PIC16CR926" with family PIC16C, the same family as the other
                ' PIC16C entries above.
                Case &H2100
                    DevNameTmp = "PIC16CR926"
                    FamilyTmp = PIC16C


                ' The run from &H2180 to &H22A0 mixes PIC12 and PIC16 parts, so every Case in it
                ' writes the family explicitly. The PIC12HV parts also get PIC12F, and the PIC16
                ' parts get PIC16F.
                Case &H2180
                    DevNameTmp = "PIC12F615"
                    FamilyTmp = PIC12F


                Case &H21A0
                    DevNameTmp = "PIC12HV615"
                    FamilyTmp = PIC12F


                Case &H2240
                    DevNameTmp = "PIC12F609"
                    FamilyTmp = PIC12F


                Case &H2260
                    DevNameTmp = "PIC16F610"
                    FamilyTmp = PIC16F


                Case &H2280
                    DevNameTmp = "PIC12HV609"
                    FamilyTmp = PIC12F


                Case &H22A0
                    DevNameTmp = "PIC16HV610"
                    FamilyTmp = PIC16F


                ' &H2700–&H27A0 and &H2800–&H28A0 follow the same F/LF pairing at an offset of
                ' &H100: &H2700 is "PIC12F1822" and &H2800 is "PIC12LF1822". None of these eight
                ' Cases sets a family, so all of them report the PIC16F default.
                Case &H2700
                    DevNameTmp = "PIC12F1822"


                Case &H2720
                    DevNameTmp = "PIC16F1823"


                Case &H2780
                    DevNameTmp = "PIC16F1826"


                Case &H27A0
                    DevNameTmp = "PIC16F1827"


                Case &H2800
                    DevNameTmp = "PIC12LF1822"


                Case &H2820
                    DevNameTmp = "PIC16LF1823"


                Case &H2880
                    DevNameTmp = "PIC16LF1826"


                Case &H28A0
                    DevNameTmp = "PIC16LF1827"


                ' Resetting FamilyTmp to 0 undoes the PIC16F default set above, so an unknown ID
                ' never reports a family.
                Case Else
                    FamilyTmp = 0

            End Select

        End If

        ' Core is tested again here instead of with ElseIf. Core holds a single value and nothing
        ' in this function changes it, so at most one of the three blocks runs.
        If Core = 16 Then        ' 16ビット・コアの場合の処理

            ' PIC18F is the default family for this core. The cases set PIC18C, PIC18FJ or PIC18FK
            ' explicitly where they differ, and Case Else resets the family to 0.
            FamilyTmp = PIC18F

            ' The same DeviceIDmask is applied here as in the 14-bit block. Whatever value the
            ' mask holds at call time decides which raw bits reach these Cases, so the table
            ' values only make sense together with that mask.
            Select Case (DeviceIDTemp And DeviceIDmask)
                ' Masked &HA0 here yields "PIC18C658" with family PIC18C, while the same masked
                ' value in the 14-bit block yields "PIC16F72". Only the Core test keeps the two
                ' tables apart.
                Case &HA0
                    DevNameTmp = "PIC18C658"
                    FamilyTmp = PIC18C


                Case &HE0
                    DevNameTmp = "PIC18C858"
                    FamilyTmp = PIC18C


                Case &H100
                    DevNameTmp = "PIC18C801"
                    FamilyTmp = PIC18C


                Case &H120
                    DevNameTmp = "PIC18C601"
                    FamilyTmp = PIC18C


                Case &H200
                    DevNameTmp = "PIC18C452"
                    FamilyTmp = PIC18C


                Case &H220
                    DevNameTmp = "PIC18C252"
                    FamilyTmp = PIC18C


                Case &H300
                    DevNameTmp = "PIC18C442"
                    FamilyTmp = PIC18C


                Case &H320
                    DevNameTmp = "PIC18C242"
                    FamilyTmp = PIC18C


                Case &H400
                    ' This is the same shared-ID pattern. DevName picks one of the two parts, and
                    ' the combined "a/b" name is used when DevName names neither.
                    If DevName = "PIC18F252" Then
                        DevNameTmp = "PIC18F252"
                    ElseIf DevName = "PIC18F2539" Then
                        DevNameTmp = "PIC18F2539"
                    Else
                        DevNameTmp = "PIC18F252/2539"
                    End If


                ' This uses the same shared-ID pattern. DevName "PIC18F4539" gives "PIC18F4539",
                ' DevName "PIC18F452" gives "PIC18F452", and anything else gives "PIC18F452/4539".
                ' The family stays PIC18F in all three outcomes.
                Case &H420
                    If DevName = "PIC18F452" Then
                        DevNameTmp = "PIC18F452"
                    ElseIf DevName = "PIC18F4539" Then
                        DevNameTmp = "PIC18F4539"
                    Else
                        DevNameTmp = "PIC18F452/4539"
                    End If


                ' &H480 and &H4A0 repeat the pattern for the 242/2439 and 442/4439 pairs. None of
                ' the four shared-ID Cases at &H400, &H420, &H480 and &H4A0 assigns a family, so
                ' each reports PIC18F.
                Case &H480
                    If DevName = "PIC18F242" Then
                        DevNameTmp = "PIC18F242"
                    ElseIf DevName = "PIC18F2439" Then
                        DevNameTmp = "PIC18F2439"
                    Else
                        DevNameTmp = "PIC18F242/2439"
                    End If


                Case &H4A0
                    If DevName = "PIC18F442" Then
                        DevNameTmp = "PIC18F442"
                    ElseIf DevName = "PIC18F4439" Then
                        DevNameTmp = "PIC18F4439"
                    Else
                        DevNameTmp = "PIC18F442/4439"
                    End If


                ' From &H500 on, Cases that set only a name take the PIC18F default. For example,
                ' a masked &H500 returns "PIC18F2320" with FamilyTmp equal to PIC18F.
                Case &H500
                    DevNameTmp = "PIC18F2320"


                Case &H520
                    DevNameTmp = "PIC18F4320"


                Case &H580
                    DevNameTmp = "PIC18F2220"


                Case &H5A0
                    DevNameTmp = "PIC18F4220"


                Case &H600
                    DevNameTmp = "PIC18F8720"


                Case &H620
                    DevNameTmp = "PIC18F6720"


                Case &H640
                    DevNameTmp = "PIC18F8620"


                Case &H660
                    DevNameTmp = "PIC18F6620"


                Case &H680
                    DevNameTmp = "PIC18F8490"


                Case &H6A0
                    DevNameTmp = "PIC18F6490"


                Case &H6C0
                    DevNameTmp = "PIC18F8410"


                Case &H6E0
                    DevNameTmp = "PIC18F6410"


                Case &H7C0
                    DevNameTmp = "PIC18F1320"


                Case &H7E0
                    DevNameTmp = "PIC18F1220"


                Case &H800
                    DevNameTmp = "PIC18F248"


                Case &H820
                    DevNameTmp = "PIC18F448"


                Case &H840
                    DevNameTmp = "PIC18F258"


                Case &H860
                    DevNameTmp = "PIC18F458"


                Case &H880
                    DevNameTmp = "PIC18F4431"


                Case &H8A0
                    DevNameTmp = "PIC18F4331"


                Case &H8C0
                    DevNameTmp = "PIC18F2431"


                Case &H8E0
                    DevNameTmp = "PIC18F2331"


                ' The &HA00–&HB20 run and the &HB80–&HBE0 run are name-only, so every part in them
                ' reports family PIC18F.
                Case &HA00
                    DevNameTmp = "PIC18F8680"


                Case &HA20
                    DevNameTmp = "PIC18F6680"


                Case &HA40
                    DevNameTmp = "PIC18F8585"


                Case &HA60
                    DevNameTmp = "PIC18F6585"


                Case &HA80
                    DevNameTmp = "PIC18F8621"


                Case &HAA0
                    DevNameTmp = "PIC18F6621"


                Case &HAC0
                    DevNameTmp = "PIC18F8525"


                Case &HAE0
                    DevNameTmp = "PIC18F6525"


                Case &HB00
                    DevNameTmp = "PIC18F8520"


                Case &HB20
                    DevNameTmp = "PIC18F6520"


                Case &HB80
                    DevNameTmp = "PIC18F8390"


                Case &HBA0
                    DevNameTmp = "PIC18F6390"


                Case &HBC0
                    DevNameTmp = "PIC18F8310"


                Case &HBE0
                    DevNameTmp = "PIC18F6310"


                Case &HC00
                    DevNameTmp = "PIC18F4620"


                Case &HC20
                    DevNameTmp = "PIC18F4610"


                Case &HC40
                    DevNameTmp = "PIC18F4525"


                Case &HC60
                    DevNameTmp = "PIC18F4515"


                Case &HC80
                    DevNameTmp = "PIC18F2620"


                Case &HCA0
                    DevNameTmp = "PIC18F2610"


                Case &HCC0
                    DevNameTmp = "PIC18F2525"


                Case &HCE0
                    DevNameTmp = "PIC18F2515"


                Case &HE00
                    DevNameTmp = "PIC18F6493"


                Case &HE20
                    DevNameTmp = "PIC18F8493"


                Case &HE40
                    DevNameTmp = "PIC18F6413"


                Case &HE60
                    DevNameTmp = "PIC18F8413"


                Case &HE80
                    DevNameTmp = "PIC18F4680"


                Case &HEA0
                    DevNameTmp = "PIC18F4585"


                Case &HEC0
                    DevNameTmp = "PIC18F2680"


                Case &HEE0
                    DevNameTmp = "PIC18F2585"


                Case &H1080
                    ' Bit 4 decides between the two parts. Because the masked value already equals
                    ' &H1080, that bit lies outside DeviceIDmask, so it has to be tested on the
                    ' raw DeviceIDTemp. The two branches cover both values of the bit, so a name
                    ' is always set.
                    If (DeviceIDTemp And &H10) = &H0 Then
                        ' For example, a raw DeviceIDTemp whose masked part is &H1080 and whose
                        ' &H10 bit is clear returns "PIC18F4520". If the mask leaves bit 4 out, a
                        ' raw value of &H1090 masks to the same &H1080 but has that bit set, and
                        ' it returns "PIC18F4523".
                        DevNameTmp = "PIC18F4520"

                    ElseIf (DeviceIDTemp And &H10) = &H10 Then
                        DevNameTmp = "PIC18F4523"
                    End If


                Case &H10A0
                    DevNameTmp = "PIC18F4510"


                Case &H10C0
                    ' &H10C0, &H1100 and &H1140 use the same bit-4 split as &H1080, giving
                    ' 4420/4423, 2520/2523 and 2420/2423. All of them keep the PIC18F default
                    ' family.
                    If (DeviceIDTemp And &H10) = &H0 Then
                        DevNameTmp = "PIC18F4420"

                    ElseIf (DeviceIDTemp And &H10) = &H10 Then
                        DevNameTmp = "PIC18F4423"
                    End If


                Case &H10E0
                    DevNameTmp = "PIC18F4410"


                Case &H1100
                    If (DeviceIDTemp And &H10) = &H0 Then
                        DevNameTmp = "PIC18F2520"

                    ElseIf (DeviceIDTemp And &H10) = &H10 Then
                        DevNameTmp = "PIC18F2523"
                    End If


                Case &H1120
                    DevNameTmp = "PIC18F2510"


                Case &H1140
                    If (DeviceIDTemp And &H10) = &H0 Then
                        DevNameTmp = "PIC18F2420"

                    ElseIf (DeviceIDTemp And &H10) = &H10 Then
                        DevNameTmp = "PIC18F2423"
                    End If


                Case &H1160
                    DevNameTmp = "PIC18F2410"


                Case &H1200
                    DevNameTmp = "PIC18F4550"


                Case &H1220
                    DevNameTmp = "PIC18F4455"


                Case &H1240
                    DevNameTmp = "PIC18F2550"


                Case &H1260
                    DevNameTmp = "PIC18F2455"


                Case &H1340
                    DevNameTmp = "PIC18F6527"


                Case &H1360
                    DevNameTmp = "PIC18F8527"


                Case &H1380
                    DevNameTmp = "PIC18F6622"


                Case &H13A0
                    DevNameTmp = "PIC18F8622"


                Case &H13C0
                    DevNameTmp = "PIC18F6627"


                Case &H13E0
                    DevNameTmp = "PIC18F8627"


                Case &H1400
                    DevNameTmp = "PIC18F6722"


                Case &H1420
                    DevNameTmp = "PIC18F8722"


                ' &H1520 begins the PIC18FJ entries, and each J part assigns PIC18FJ explicitly.
                ' For masked &H1540 the result is "PIC18F65J15" with FamilyTmp equal to PIC18FJ.
                Case &H1520
                    DevNameTmp = "PIC18F65J10"
                    FamilyTmp = PIC18FJ


                Case &H1540
                    DevNameTmp = "PIC18F65J15"
                    FamilyTmp = PIC18FJ


                Case &H1560
                    DevNameTmp = "PIC18F66J10"
                    FamilyTmp = PIC18FJ


                Case &H1580
                    DevNameTmp = "PIC18F66J15"
                    FamilyTmp = PIC18FJ


                Case &H15A0
                    DevNameTmp = "PIC18F67J10"
                    FamilyTmp = PIC18FJ


                Case &H15E0
                    DevNameTmp = "PIC18F85J10"
                    FamilyTmp = PIC18FJ


                Case &H1700
                    DevNameTmp = "PIC18F85J15"
                    FamilyTmp = PIC18FJ


                Case &H1720
                    DevNameTmp = "PIC18F86J10"
                    FamilyTmp = PIC18FJ


                Case &H1740
                    DevNameTmp = "PIC18F86J15"
                    FamilyTmp = PIC18FJ


                Case &H1760
                    DevNameTmp = "PIC18F87J10"
                    FamilyTmp = PIC18FJ


                Case &H1800
                    DevNameTmp = "PIC18F66J60"
                    FamilyTmp = PIC18FJ


                Case &H1820
                    DevNameTmp = "PIC18F86J60"
                    FamilyTmp = PIC18FJ


                Case &H1840
                    DevNameTmp = "PIC18F96J60"
                    FamilyTmp = PIC18FJ


                ' Between the J runs the PIC18F default applies again. &H1A00 through &H1AE0
                ' assign names only, so "PIC18F6393" is reported with family PIC18F.
                Case &H1A00
                    DevNameTmp = "PIC18F6393"


                Case &H1A20
                    DevNameTmp = "PIC18F8393"


                Case &H1A40
                    DevNameTmp = "PIC18F6313"


                Case &H1A60
                    DevNameTmp = "PIC18F8313"


                Case &H1A80
                    DevNameTmp = "PIC18F4580"


                Case &H1AA0
                    DevNameTmp = "PIC18F4480"


                Case &H1AC0
                    DevNameTmp = "PIC18F2580"


                Case &H1AE0
                    DevNameTmp = "PIC18F2480"


                Case &H1C00
                    DevNameTmp = "PIC18F25J10"
                    FamilyTmp = PIC18FJ


                Case &H1C20
                    DevNameTmp = "PIC18F45J10"
                    FamilyTmp = PIC18FJ


                ' LF variants in this block take the same family as their F counterparts. Masked
                ' &H1C40 gives "PIC18LF25J10" with PIC18FJ, just as &H1C00 gives "PIC18F25J10".
                Case &H1C40
                    DevNameTmp = "PIC18LF25J10"
                    FamilyTmp = PIC18FJ


                Case &H1C60
                    DevNameTmp = "PIC18LF45J10"
                    FamilyTmp = PIC18FJ


                Case &H1D00
                    DevNameTmp = "PIC18F24J10"
                    FamilyTmp = PIC18FJ


                Case &H1D20
                    DevNameTmp = "PIC18F44J10"
                    FamilyTmp = PIC18FJ


                Case &H1D40
                    DevNameTmp = "PIC18LF24J10"
                    FamilyTmp = PIC18FJ


                Case &H1D60
                    DevNameTmp = "PIC18LF44J10"
                    FamilyTmp = PIC18FJ


                Case &H1E00
                    DevNameTmp = "PIC18F1230"


                Case &H1E20
                    DevNameTmp = "PIC18F1330"


                Case &H1F00
                    DevNameTmp = "PIC18F66J65"
                    FamilyTmp = PIC18FJ

                Case &H1F20
                    DevNameTmp = "PIC18F67J60"
                    FamilyTmp = PIC18FJ

                Case &H1F40
                    DevNameTmp = "PIC18F86J65"
                    FamilyTmp = PIC18FJ

                Case &H1F60
                    DevNameTmp = "PIC18F87J60"
                    FamilyTmp = PIC18FJ

                Case &H1F80
                    DevNameTmp = "PIC18F96J65"
                    FamilyTmp = PIC18FJ

                Case &H1FA0
                    DevNameTmp = "PIC18F97J60"
                    FamilyTmp = PIC18FJ


                ' &H2000–&H20E0 are the first PIC18FK entries. For example, masked &H2060 yields
                ' "PIC18F25K20" with FamilyTmp equal to PIC18FK.
                Case &H2000
                    DevNameTmp = "PIC18F46K20"
                    FamilyTmp = PIC18FK

                Case &H2020
                    DevNameTmp = "PIC18F26K20"
                    FamilyTmp = PIC18FK

                Case &H2040
                    DevNameTmp = "PIC18F45K20"
                    FamilyTmp = PIC18FK

                Case &H2060
                    DevNameTmp = "PIC18F25K20"
                    FamilyTmp = PIC18FK

                Case &H2080
                    DevNameTmp = "PIC18F44K20"
                    FamilyTmp = PIC18FK

                Case &H20A0
                    DevNameTmp = "PIC18F24K20"
                    FamilyTmp = PIC18FK

                Case &H20C0
                    DevNameTmp = "PIC18F43K20"
                    FamilyTmp = PIC18FK

                Case &H20E0
                    DevNameTmp = "PIC18F23K20"
                    FamilyTmp = PIC18FK

                ' &H2100–&H2160 are name-only Cases again, so "PIC18F4321", for example, is
                ' reported with the PIC18F default.
                Case &H2100
                    DevNameTmp = "PIC18F4321"


                Case &H2120
                    DevNameTmp = "PIC18F2321"


                Case &H2140
                    DevNameTmp = "PIC18F4221"


                Case &H2160
                    DevNameTmp = "PIC18F2221"


                Case &H2400
                    DevNameTmp = "PIC18F4450"


                Case &H2420
                    DevNameTmp = "PIC18F2450"


                Case &H2700
                    DevNameTmp = "PIC18F2682"


                Case &H2720
                    DevNameTmp = "PIC18F2685"


                Case &H2740
                    DevNameTmp = "PIC18F4682"


                Case &H2760
                    DevNameTmp = "PIC18F4685"


                Case &H2A00
                    DevNameTmp = "PIC18F4553"


                Case &H2A20
                    DevNameTmp = "PIC18F4458"


                Case &H2A40
                    DevNameTmp = "PIC18F2553"


                Case &H2A60
                    DevNameTmp = "PIC18F2458"


                ' &H3800–&H39E0 hold J90 and J11 names, all with PIC18FJ. For example, masked
                ' &H3860 gives "PIC18F65J90".
                Case &H3800
                    DevNameTmp = "PIC18F63J90"
                    FamilyTmp = PIC18FJ


                Case &H3820
                    DevNameTmp = "PIC18F64J90"
                    FamilyTmp = PIC18FJ


                Case &H3860
                    DevNameTmp = "PIC18F65J90"
                    FamilyTmp = PIC18FJ


                Case &H3880
                    DevNameTmp = "PIC18F83J90"
                    FamilyTmp = PIC18FJ


                Case &H38A0
                    DevNameTmp = "PIC18F84J90"
                    FamilyTmp = PIC18FJ


                Case &H38E0
                    DevNameTmp = "PIC18F85J90"
                    FamilyTmp = PIC18FJ


                Case &H3900
                    DevNameTmp = "PIC18F63J11"
                    FamilyTmp = PIC18FJ


                Case &H3920
                    DevNameTmp = "PIC18F64J11"
                    FamilyTmp = PIC18FJ


                Case &H3960
                    DevNameTmp = "PIC18F65J11"
                    FamilyTmp = PIC18FJ


                Case &H3980
                    DevNameTmp = "PIC18F83J11"
                    FamilyTmp = PIC18FJ


                Case &H39A0
                    DevNameTmp = "PIC18F84J11"
                    FamilyTmp = PIC18FJ


                Case &H39E0
                    DevNameTmp = "PIC18F85J11"
                    FamilyTmp = PIC18FJ


                Case &H4100
                    DevNameTmp = "PIC18F65J50"
                    FamilyTmp = PIC18FJ


                Case &H4140
                    DevNameTmp = "PIC18F66J50"
                    FamilyTmp = PIC18FJ


                Case &H4160
                    DevNameTmp = "PIC18F66J55"
                    FamilyTmp = PIC18FJ

                Case &H4180
                    DevNameTmp = "PIC18F67J50"
                    FamilyTmp = PIC18FJ

                Case &H41A0
                    DevNameTmp = "PIC18F85J50"
                    FamilyTmp = PIC18FJ


                Case &H41E0
                    DevNameTmp = "PIC18F86J50"
                    FamilyTmp = PIC18FJ

                Case &H4200
                    DevNameTmp = "PIC18F86J55"
                    FamilyTmp = PIC18FJ


                Case &H4220
                    DevNameTmp = "PIC18F87J50"
                    FamilyTmp = PIC18FJ

                ' &H4440–&H4520 hold J11 and J16 names, and each Case assigns PIC18FJ. For
                ' example, &H4440 gives "PIC18F66J11".
                Case &H4440
                    DevNameTmp = "PIC18F66J11"
                    FamilyTmp = PIC18FJ


                Case &H4460
                    DevNameTmp = "PIC18F66J16"
                    FamilyTmp = PIC18FJ


                Case &H4480
                    DevNameTmp = "PIC18F67J11"
                    FamilyTmp = PIC18FJ


                Case &H44E0
                    DevNameTmp = "PIC18F86J11"
                    FamilyTmp = PIC18FJ


                Case &H4500
                    DevNameTmp = "PIC18F86J16"
                    FamilyTmp = PIC18FJ

                Case &H4520
                    DevNameTmp = "PIC18F87J11"
                    FamilyTmp = PIC18FJ

                ' Here the LF parts come before the F parts: &H4700 and &H4720 are LF, and &H4740
                ' and &H4760 are F. All four set PIC18FK.
                Case &H4700
                    DevNameTmp = "PIC18LF13K50"
                    FamilyTmp = PIC18FK


                Case &H4720
                    DevNameTmp = "PIC18LF14K50"
                    FamilyTmp = PIC18FK


                Case &H4740
                    DevNameTmp = "PIC18F13K50"
                    FamilyTmp = PIC18FK


                Case &H4760
                    DevNameTmp = "PIC18F14K50"
                    FamilyTmp = PIC18FK


                ' &H49C0–&H4A20 are name-only again, so "PIC18F6723" at &H4A00 keeps family
                ' PIC18F.
                Case &H49C0
                    DevNameTmp = "PIC18F6628"


                Case &H49E0
                    DevNameTmp = "PIC18F8628"


                Case &H4A00
                    DevNameTmp = "PIC18F6723"


                Case &H4A20
                    DevNameTmp = "PIC18F8723"


                ' &H4C00–&H4EE0 is an unbroken run in steps of &H20 covering F and LF J50, J55 and
                ' J11 names. Every Case in it sets PIC18FJ.
                Case &H4C00
                    DevNameTmp = "PIC18F24J50"
                    FamilyTmp = PIC18FJ

                Case &H4C20
                    DevNameTmp = "PIC18F25J50"
                    FamilyTmp = PIC18FJ

                Case &H4C40
                    DevNameTmp = "PIC18F26J50"
                    FamilyTmp = PIC18FJ

                Case &H4C60
                    DevNameTmp = "PIC18F44J55"
                    FamilyTmp = PIC18FJ

                Case &H4C80
                    DevNameTmp = "PIC18F45J50"
                    FamilyTmp = PIC18FJ

                Case &H4CA0
                    DevNameTmp = "PIC18F46J50"
                    FamilyTmp = PIC18FJ

                Case &H4CC0
                    DevNameTmp = "PIC18LF24J50"
                    FamilyTmp = PIC18FJ

                Case &H4CE0
                    DevNameTmp = "PIC18LF25J50"
                    FamilyTmp = PIC18FJ

                Case &H4D00
                    DevNameTmp = "PIC18LF26J50"
                    FamilyTmp = PIC18FJ

                Case &H4D20
                    DevNameTmp = "PIC18LF44J50"
                    FamilyTmp = PIC18FJ

                Case &H4D40
                    DevNameTmp = "PIC18LF45J50"
                    FamilyTmp = PIC18FJ

                Case &H4D60
                    DevNameTmp = "PIC18LF46J55"
                    FamilyTmp = PIC18FJ

                Case &H4D80
                    DevNameTmp = "PIC18F24J11"
                    FamilyTmp = PIC18FJ

                Case &H4DA0
                    DevNameTmp = "PIC18F25J11"
                    FamilyTmp = PIC18FJ

                Case &H4DC0
                    DevNameTmp = "PIC18F26J11"
                    FamilyTmp = PIC18FJ

                Case &H4DE0
                    DevNameTmp = "PIC18F44J11"
                    FamilyTmp = PIC18FJ

                Case &H4E00
                    DevNameTmp = "PIC18F45J11"
                    FamilyTmp = PIC18FJ

                Case &H4E20
                    DevNameTmp = "PIC18F46J11"
                    FamilyTmp = PIC18FJ

                Case &H4E40
                    DevNameTmp = "PIC18LF24J11"
                    FamilyTmp = PIC18FJ

                Case &H4E60
                    DevNameTmp = "PIC18LF25J11"
                    FamilyTmp = PIC18FJ

                Case &H4E80
                    DevNameTmp = "PIC18LF26J11"
                    FamilyTmp = PIC18FJ

                Case &H4EA0
                    DevNameTmp = "PIC18LF44J11"
                    FamilyTmp = PIC18FJ

                Case &H4EC0
                    DevNameTmp = "PIC18LF45J11"
                    FamilyTmp = PIC18FJ

                Case &H4EE0
                    DevNameTmp = "PIC18LF46J11"
                    FamilyTmp = PIC18FJ

                ' &H4F20–&H4F80 are K parts. For example, masked &H4F40 gives "PIC18F13K22" with
                ' PIC18FK. A masked value between these entries that has no Case of its own goes
                ' to Case Else.
                Case &H4F20
                    DevNameTmp = "PIC18F14K22"
                    FamilyTmp = PIC18FK

                Case &H4F40
                    DevNameTmp = "PIC18F13K22"
                    FamilyTmp = PIC18FK

                Case &H4F60
                    DevNameTmp = "PIC18LF14K22"
                    FamilyTmp = PIC18FK

                Case &H4F80
                    DevNameTmp = "PIC18LF13K22"
                    FamilyTmp = PIC18FK

                Case &H5000
                    DevNameTmp = "PIC18F66J90"
                    FamilyTmp = PIC18FJ

                Case &H5020
                    DevNameTmp = "PIC18F67J90"
                    FamilyTmp = PIC18FJ

                ' The family is fixed for both parts sharing this ID, so it is set once, before
                ' DevName picks the name.
                Case &H5040
                    ' FamilyTmp is set before the name test, so it becomes PIC18FJ whichever of
                    ' the three names is chosen.
                    FamilyTmp = PIC18FJ
                    If DevName = "PIC18F66J93" Then
                        DevNameTmp = "PIC18F66J93"
                    ElseIf DevName = "PIC18F86J72" Then
                        DevNameTmp = "PIC18F86J72"
                    Else
                        DevNameTmp = "PIC18F66J93/PIC18F86J72"
                    End If

                ' This follows the &H5040 pattern. Masked &H5060 always reports PIC18FJ. DevName
                ' "PIC18F87J72" gives "PIC18F87J72", while an empty DevName gives
                ' "PIC18F67J93/PIC18F87J72".
                Case &H5060
                    FamilyTmp = PIC18FJ
                    If DevName = "PIC18F67J93" Then
                        DevNameTmp = "PIC18F67J93"
                    ElseIf DevName = "PIC18F87J72" Then
                        DevNameTmp = "PIC18F87J72"
                    Else
                        DevNameTmp = "PIC18F67J93/PIC18F87J72"
                    End If

                Case &H5080
                    DevNameTmp = "PIC18F86J90"
                    FamilyTmp = PIC18FJ

                Case &H50A0
                    DevNameTmp = "PIC18F87J90"
                    FamilyTmp = PIC18FJ

                ' &H50C0 and &H50E0 finish this group of four shared IDs. In each of the four, the
                ' combined name joins both full part names with "/", unlike the earlier shared
                ' entries, which shorten the second name.
                Case &H50C0
                    FamilyTmp = PIC18FJ
                    If DevName = "PIC18F86J93" Then
                        DevNameTmp = "PIC18F86J93"
                    ElseIf DevName = "PIC18F96J72" Then
                        DevNameTmp = "PIC18F96J72"
                    Else
                        DevNameTmp = "PIC18F86J93/PIC18F96J72"
                    End If

                Case &H50E0
                    FamilyTmp = PIC18FJ
                    If DevName = "PIC18F87J93" Then
                        DevNameTmp = "PIC18F87J93"
                    ElseIf DevName = "PIC18F97J72" Then
                        DevNameTmp = "PIC18F97J72"
                    Else
                        DevNameTmp = "PIC18F87J93/PIC18F97J72"
                    End If

                ' From &H5820 the J53 and J13 entries step by &H40, and each sets PIC18FJ. For
                ' example, masked &H5860 gives "PIC18F27J53".
                Case &H5820
                    DevNameTmp = "PIC18F26J53"
                    FamilyTmp = PIC18FJ

                Case &H5860
                    DevNameTmp = "PIC18F27J53"
                    FamilyTmp = PIC18FJ

                Case &H58A0
                    DevNameTmp = "PIC18F46J53"
                    FamilyTmp = PIC18FJ

                Case &H58E0
                    DevNameTmp = "PIC18F47J53"
                    FamilyTmp = PIC18FJ

                Case &H5920
                    DevNameTmp = "PIC18F26J13"
                    FamilyTmp = PIC18FJ

                Case &H5960
                    DevNameTmp = "PIC18F27J13"
                    FamilyTmp = PIC18FJ

                Case &H59A0
                    DevNameTmp = "PIC18F46J13"
                    FamilyTmp = PIC18FJ

                Case &H59E0
                    DevNameTmp = "PIC18F47J13"
                    FamilyTmp = PIC18FJ

                Case &H5A20
                    DevNameTmp = "PIC18LF26J53"
                    FamilyTmp = PIC18FJ

                Case &H5A60
                    DevNameTmp = "PIC18LF27J53"
                    FamilyTmp = PIC18FJ

                Case &H5AA0
                    DevNameTmp = "PIC18LF46J53"
                    FamilyTmp = PIC18FJ

                Case &H5AE0
                    DevNameTmp = "PIC18LF47J53"
                    FamilyTmp = PIC18FJ

                Case &H5B20
                    DevNameTmp = "PIC18LF26J13"
                    FamilyTmp = PIC18FJ

                Case &H5B60
                    DevNameTmp = "PIC18LF27J13"
                    FamilyTmp = PIC18FJ

                Case &H5BA0
                    DevNameTmp = "PIC18LF46J13"
                    FamilyTmp = PIC18FJ

                Case &H5BE0
                    DevNameTmp = "PIC18LF47J13"
                    FamilyTmp = PIC18FJ

                ' Resetting FamilyTmp to 0 undoes the PIC18F default set above, so an unknown ID
                ' never reports a family.
                Case Else
                    FamilyTmp = 0

            End Select

        End If


        ' Unlike the 14- and 16-bit blocks, no default family is written before this Select.
        ' FamilyTmp is still 0 from the start of the function and is set only by the name tests
        ' after End Select.
        If Core = 24 Then        ' 24ビット・コアの場合の処理

            ' DeviceIDのIDH上位6ビットはデバイス名に対応しないため、マスクする
            Select Case (DeviceIDTemp And DeviceIDmask)
                ' The 24-bit Case values reach up to &H40090000, far wider than the 14- and 16-bit
                ' tables. DeviceIDTemp and DeviceIDmask have to carry these upper bits for such
                ' entries to match.
                Case &H3C2000
                    DevNameTmp = "dsPIC30F2005"

                Case &H400000
                    DevNameTmp = "dsPIC30F2010"

                Case &H413000
                    ' Only the plain name is checked here. Any other DevName gives the "A"
                    ' variant, including an empty DevName or one naming an unrelated device.
                    If DevName = "PIC24HJ64GP206" Then
                        ' DevName "PIC24HJ64GP206" keeps the plain name, while DevName
                        ' "dsPIC30F2010" or "" gives "PIC24HJ64GP206A". Either way the name
                        ' contains "PIC24H", so FamilyTmp becomes PIC24H after the Select.
                        DevNameTmp = "PIC24HJ64GP206"
                    Else
                        DevNameTmp = "PIC24HJ64GP206A"
                    End If

                Case &H473000
                    If DevName = "PIC24HJ64GP210" Then
                        DevNameTmp = "PIC24HJ64GP210"
                    Else
                        DevNameTmp = "PIC24HJ64GP210"  ' デバイス未発売
                    End If


                ' &H493000 and &H4B3000 follow the same plain-or-A rule as &H413000, with the A
                ' name as the fallback.
                Case &H493000
                    If DevName = "PIC24HJ64GP506" Then
                        DevNameTmp = "PIC24HJ64GP506"
                    Else
                        DevNameTmp = "PIC24HJ64GP506A"
                    End If

                Case &H4B3000
                    If DevName = "PIC24HJ64GP510" Then
                        DevNameTmp = "PIC24HJ64GP510"
                    Else
                        DevNameTmp = "PIC24HJ64GP510A"
                    End If
                ' For &H5D3000 the If below decides the final name. DevName "PIC24HJ128GP206"
                ' gives that name, and any other DevName gives "PIC24HJ128GP206A". The family is
                ' PIC24H in both cases.
                Case &H5D3000
                    DevNameTmp = "PIC24HJ128GP206"
                    If DevName = "PIC24HJ128GP206" Then
                        DevNameTmp = "PIC24HJ128GP206"
                    Else
                        DevNameTmp = "PIC24HJ128GP206A"
                    End If
                Case &H5F3000
                    DevNameTmp = "PIC24HJ128GP210"
                    If DevName = "PIC24HJ128GP210" Then
                        DevNameTmp = "PIC24HJ128GP210"
                    Else
                        DevNameTmp = "PIC24HJ128GP210A"
                    End If
                Case &H613000
                    DevNameTmp = "PIC24HJ128GP506"
                    If DevName = "PIC24HJ128GP506" Then
                        DevNameTmp = "PIC24HJ128GP506"
                    Else
                        DevNameTmp = "PIC24HJ128GP506A"
                    End If
                Case &H633000
                    DevNameTmp = "PIC24HJ128GP510"
                    If DevName = "PIC24HJ128GP510" Then
                        DevNameTmp = "PIC24HJ128GP510"
                    Else
                        DevNameTmp = "PIC24HJ128GP510A"
                    End If
                ' &H650000, &H660000 and &H6D0000 each map to one name with no DevName test. The
                ' "PIC24H" test after the Select gives them family PIC24H.
                Case &H650000
                    DevNameTmp = "PIC24HJ128GP302"
                Case &H660000
                    DevNameTmp = "PIC24HJ128GP304"
                ' &H653000 differs from &H650000 only in the &H3000 bits, so those bits must pass
                ' the mask for the two to be told apart. Here DevName chooses between
                ' "PIC24HJ128GP306" and the A name.
                Case &H653000
                    DevNameTmp = "PIC24HJ128GP306"

                    If DevName = "PIC24HJ128GP306" Then
                        DevNameTmp = "PIC24HJ128GP306"
                    Else
                        DevNameTmp = "PIC24HJ128GP306A"
                    End If
                Case &H673000
                    DevNameTmp = "PIC24HJ128GP310"

                    If DevName = "PIC24HJ128GP310" Then
                        DevNameTmp = "PIC24HJ128GP310"
                    Else
                        DevNameTmp = "PIC24HJ128GP310A"
                    End If
                Case &H6D0000
                    DevNameTmp = "PIC24HJ128GP802"
                ' &H713000, &H733000 and &H7B3000 each give a single name. Their A versions have
                ' IDs of their own further down, at &H7710000, &H7730000 and &H77B0000.
                Case &H713000
                    DevNameTmp = "PIC24HJ256GP206"
                Case &H733000
                    DevNameTmp = "PIC24HJ256GP210"
                Case &H7B3000
                    DevNameTmp = "PIC24HJ256GP610"
                ' &H800000 and &H810000 are dsPIC30F entries. Their names contain "dsPIC30F", so
                ' FamilyTmp becomes dsPIC30F after the Select.
                Case &H800000
                    DevNameTmp = "dsPIC30F5011"
                Case &H810000
                    DevNameTmp = "dsPIC30F5013"
                Case &H890000
                    ' dsPIC33FJ entries use the same plain-or-A choice. DevName "dsPIC33FJ64MC506"
                    ' keeps the plain name and anything else gives "dsPIC33FJ64MC506A". Both
                    ' contain "dsPIC33F", which gives family dsPIC33F.
                    If DevName = "dsPIC33FJ64MC506" Then
                        DevNameTmp = "dsPIC33FJ64MC506"
                    Else
                        DevNameTmp = "dsPIC33FJ64MC506A"
                    End If
                Case &H8A0000
                    If DevName = "dsPIC33FJ64MC508" Then
                        DevNameTmp = "dsPIC33FJ64MC508"
                    Else
                        DevNameTmp = "dsPIC33FJ64MC508A"
                    End If
                Case &H8B0000
                    If DevName = "dsPIC33FJ64MC510" Then
                        DevNameTmp = "dsPIC33FJ64MC510"
                    Else
                        DevNameTmp = "dsPIC33FJ64MC510A"
                    End If
                Case &H910000
                    If DevName = "dsPIC33FJ64MC706" Then
                        DevNameTmp = "dsPIC33FJ64MC706"
                    Else
                        DevNameTmp = "dsPIC33FJ64MC706A"
                    End If
                Case &H970000
                    If DevName = "dsPIC33FJ64MC710" Then
                        DevNameTmp = "dsPIC33FJ64MC710"
                    Else
                        DevNameTmp = "dsPIC33FJ64MC710A"
                    End If
                ' &HA10000 to &HAF0000 follow the &H5D3000 shape: the If below picks the plain or
                ' the A name, and the family comes from "dsPIC33F".
                Case &HA10000
                    DevNameTmp = "dsPIC33FJ128MC506"
                    If DevName = "dsPIC33FJ128MC506" Then
                        DevNameTmp = "dsPIC33FJ128MC506"
                    Else
                        DevNameTmp = "dsPIC33FJ128MC506A"
                    End If
                Case &HA30000
                    DevNameTmp = "dsPIC33FJ128MC510"
                    If DevName = "dsPIC33FJ128MC510" Then
                        DevNameTmp = "dsPIC33FJ128MC510"
                    Else
                        DevNameTmp = "dsPIC33FJ128MC510A"
                    End If
                Case &HA90000
                    DevNameTmp = "dsPIC33FJ128MC706"
                    If DevName = "dsPIC33FJ128MC706" Then
                        DevNameTmp = "dsPIC33FJ128MC706"
                    Else
                        DevNameTmp = "dsPIC33FJ128MC706A"
                    End If
                Case &HAE0000
                    DevNameTmp = "dsPIC33FJ128MC708"
                    If DevName = "dsPIC33FJ128MC708" Then
                        DevNameTmp = "dsPIC33FJ128MC708"
                    Else
                        DevNameTmp = "dsPIC33FJ128MC708A"
                    End If
                Case &HAF0000
                    DevNameTmp = "dsPIC33FJ128MC710"
                    If DevName = "dsPIC33FJ128MC710" Then
                        DevNameTmp = "dsPIC33FJ128MC710"
                    Else
                        DevNameTmp = "dsPIC33FJ128MC710A"
                    End If
                ' &HB70000 and &HBF0000 each give a single name. Their A versions have separate
                ' IDs at &H7B70000 and &H7BF0000.
                Case &HB70000
                    DevNameTmp = "dsPIC33FJ256MC510"
                Case &HBF0000
                    DevNameTmp = "dsPIC33FJ256MC710"
                Case &HC10000
                    ' Here one masked ID is shared by a dsPIC30F part and a dsPIC33F part, so the
                    ' choice is made from Family, not from DevName. If Family is neither of the
                    ' two values, DevNameTmp stays "". The call then ends in the no-match message
                    ' below even though the ID itself was found.
                    If Family = dsPIC30F Then
                        ' With Family equal to dsPIC30F, the name is "dsPIC30F3012" and the
                        ' Contains test after the Select sets FamilyTmp to dsPIC30F. With Family
                        ' equal to dsPIC33F and DevName "", the name is "dsPIC33FJ64GP206A" and
                        ' FamilyTmp becomes dsPIC33F. Family is only read here; FamilyTmp is the
                        ' value that gets written.
                        DevNameTmp = "dsPIC30F3012"
                    ElseIf Family = dsPIC33F Then
                        If DevName = "dsPIC33FJ64GP206" Then
                            DevNameTmp = "dsPIC33FJ64GP206"
                        Else
                            DevNameTmp = "dsPIC33FJ64GP206A"
                        End If
                    End If
                ' &HC30000 is tied to a single name, so it needs no Family or DevName test.
                Case &HC30000
                    DevNameTmp = "dsPIC30F3013"
                Case &HCD0000
                    If DevName = "dsPIC33FJ64GP306" Then
                        DevNameTmp = "dsPIC33FJ64GP306"
                    Else
                        DevNameTmp = "dsPIC33FJ64GP306A"
                    End If

                Case &HCF0000
                    If DevName = "dsPIC33FJ64GP310" Then
                        DevNameTmp = "dsPIC33FJ64GP310"
                    Else
                        DevNameTmp = "dsPIC33FJ64GP310A"
                    End If

                Case &HD50000
                    If DevName = "dsPIC33FJ64GP706" Then
                        DevNameTmp = "dsPIC33FJ64GP706"
                    Else
                        DevNameTmp = "dsPIC33FJ64GP706A"
                    End If
                Case &HD60000
                    If DevName = "dsPIC33FJ64GP708" Then
                        DevNameTmp = "dsPIC33FJ64GP708"
                    Else
                        DevNameTmp = "dsPIC33FJ64GP708A"
                    End If
                Case &HD70000
                    If DevName = "dsPIC33FJ64GP710" Then
                        DevNameTmp = "dsPIC33FJ64GP710"
                    Else
                        DevNameTmp = "dsPIC33FJ64GP710A"
                    End If
                Case &HD90000
                    If DevName = "dsPIC33FJ128GP206" Then
                        DevNameTmp = "dsPIC33FJ128GP206"
                    Else
                        DevNameTmp = "dsPIC33FJ128GP206A"
                    End If
                Case &HE50000
                    If DevName = "dsPIC33FJ128GP306" Then
                        DevNameTmp = "dsPIC33FJ128GP306"
                    Else
                        DevNameTmp = "dsPIC33FJ128GP306A"
                    End If
                Case &HE70000
                    If DevName = "dsPIC33FJ128GP310" Then
                        DevNameTmp = "dsPIC33FJ128GP310"
                    Else
                        DevNameTmp = "dsPIC33FJ128GP310A"
                    End If
                Case &HED0000
                    If DevName = "dsPIC33FJ128GP706" Then
                        DevNameTmp = "dsPIC33FJ128GP706"
                    Else
                        DevNameTmp = "dsPIC33FJ128GP706A"
                    End If
                Case &HEE0000
                    If DevName = "dsPIC33FJ128GP708" Then
                        DevNameTmp = "dsPIC33FJ128GP708"
                    Else
                        DevNameTmp = "dsPIC33FJ128GP708A"
                    End If
                Case &HEF0000
                    If DevName = "dsPIC33FJ128GP710" Then
                        DevNameTmp = "dsPIC33FJ128GP710"
                    Else
                        DevNameTmp = "dsPIC33FJ128GP710A"
                    End If
                ' &HF50000, &HF70000 and &HFF0000 each give a single name. Their A counterparts
                ' have their own IDs at &H7F50000, &H7F70000 and &H7FF0000, so no DevName test is
                ' needed.
                Case &HF50000
                    DevNameTmp = "dsPIC33FJ256GP506"
                Case &HF70000
                    DevNameTmp = "dsPIC33FJ256GP510"
                Case &HFF0000
                    DevNameTmp = "dsPIC33FJ256GP710"
                ' From &H1000000 upward the IDs need more than 24 bits. For example,
                ' "dsPIC30F4012" gets family dsPIC30F from the name test.
                Case &H1000000
                    DevNameTmp = "dsPIC30F4012"
                Case &H1010000
                    DevNameTmp = "dsPIC30F4011"
                Case &H1410000
                    DevNameTmp = "dsPIC30F4013"
                Case &H1600000
                    DevNameTmp = "dsPIC30F3014"
                Case &H1880000
                    DevNameTmp = "dsPIC30F6010"
                Case &H1920000
                    DevNameTmp = "dsPIC30F6011"
                Case &H1930000
                    DevNameTmp = "dsPIC30F6012"
                Case &H1970000
                    DevNameTmp = "dsPIC30F6013"
                Case &H1980000
                    DevNameTmp = "dsPIC30F6014"
                Case &H1C00000
                    DevNameTmp = "dsPIC30F3010"
                Case &H1C10000
                    DevNameTmp = "dsPIC30F3011"
                ' &H2001000 and &H2011000 have a non-zero &H1000 part, unlike their neighbours.
                ' They can only match when those bits lie inside DeviceIDmask.
                Case &H2001000
                    DevNameTmp = "dsPIC30F5015"
                Case &H2011000
                    DevNameTmp = "dsPIC30F5016"
                Case &H2400000
                    DevNameTmp = "dsPIC30F2011"
                Case &H2410000
                    DevNameTmp = "dsPIC30F2012"
                Case &H2800000
                    DevNameTmp = "dsPIC30F6015"
                Case &H2810000
                    DevNameTmp = "dsPIC30F6010A"
                Case &H2C00000
                    DevNameTmp = "dsPIC30F6011A"
                Case &H2C10000
                    DevNameTmp = "dsPIC30F6013A"
                Case &H2C20000
                    DevNameTmp = "dsPIC30F6012A"
                Case &H2C30000
                    DevNameTmp = "dsPIC30F6014A"
                Case &H4000000
                    DevNameTmp = "dsPIC30F2020"
                Case &H4010000
                    DevNameTmp = "dsPIC30F2021"
                Case &H4020000
                    DevNameTmp = "dsPIC30F2022"
                Case &H4030000
                    DevNameTmp = "dsPIC30F2023"
                Case &H4040000
                    DevNameTmp = "dsPIC30F1010"
                ' &H4050000 starts the PIC24FJ names in this table. "PIC24FJ64GA006" contains
                ' "PIC24FJ" and not "KA", so FamilyTmp ends as PIC24FJ.
                Case &H4050000
                    DevNameTmp = "PIC24FJ64GA006"
                Case &H4060000
                    DevNameTmp = "PIC24FJ96GA006"
                Case &H4070000
                    DevNameTmp = "PIC24FJ128GA006"
                Case &H4080000
                    DevNameTmp = "PIC24FJ64GA008"
                Case &H4090000
                    DevNameTmp = "PIC24FJ96GA008"
                Case &H40A0000
                    DevNameTmp = "PIC24FJ128GA008"
                Case &H40B0000
                    DevNameTmp = "PIC24FJ64GA010"
                Case &H40C0000
                    DevNameTmp = "PIC24FJ96GA010"
                Case &H40D0000
                    DevNameTmp = "PIC24FJ128GA010"
                Case &H4440000
                    DevNameTmp = "PIC24FJ16GA002"
                Case &H4450000
                    DevNameTmp = "PIC24FJ32GA002"
                Case &H4460000
                    DevNameTmp = "PIC24FJ48GA002"
                Case &H4470000
                    DevNameTmp = "PIC24FJ64GA002"
                Case &H44C0000
                    DevNameTmp = "PIC24FJ16GA004"
                Case &H44D0000
                    DevNameTmp = "PIC24FJ32GA004"
                Case &H44E0000
                    DevNameTmp = "PIC24FJ48GA004"
                Case &H44F0000
                    DevNameTmp = "PIC24FJ64GA004"
                ' The &H6010000–&H62F0000 run holds dsPIC33FJ parts in steps of &H20000. Each name
                ' contains "dsPIC33F", so all of them end with family dsPIC33F.
                Case &H6010000
                    DevNameTmp = "dsPIC33FJ32MC302"
                Case &H6030000
                    DevNameTmp = "dsPIC33FJ32MC304"
                Case &H6050000
                    DevNameTmp = "dsPIC33FJ32GP302"
                Case &H6070000
                    DevNameTmp = "dsPIC33FJ32GP304"
                Case &H6110000
                    DevNameTmp = "dsPIC33FJ64MC202"
                Case &H6130000
                    DevNameTmp = "dsPIC33FJ64MC204"
                Case &H6150000
                    DevNameTmp = "dsPIC33FJ64GP202"
                Case &H6170000
                    DevNameTmp = "dsPIC33FJ64GP204"
                Case &H6190000
                    DevNameTmp = "dsPIC33FJ64MC802"
                Case &H61B0000
                    DevNameTmp = "dsPIC33FJ64MC804"
                Case &H61D0000
                    DevNameTmp = "dsPIC33FJ64GP802"
                Case &H61F0000
                    DevNameTmp = "dsPIC33FJ64GP804"
                Case &H6210000
                    DevNameTmp = "dsPIC33FJ128MC202"
                Case &H6230000
                    DevNameTmp = "dsPIC33FJ128MC204"
                Case &H6250000
                    DevNameTmp = "dsPIC33FJ128GP202"
                Case &H6270000
                    DevNameTmp = "dsPIC33FJ128GP204"
                Case &H6290000
                    DevNameTmp = "dsPIC33FJ128MC802"
                Case &H62B0000
                    DevNameTmp = "dsPIC33FJ128MC804"
                Case &H62D0000
                    DevNameTmp = "dsPIC33FJ128GP802"
                Case &H62F0000
                    DevNameTmp = "dsPIC33FJ128GP804"
                ' The names from PIC24HJ32GP302 through PIC24HJ128GP504 get family PIC24H from the
                ' "PIC24H" test.
                Case &H6450000
                    DevNameTmp = "PIC24HJ32GP302"
                Case &H6470000
                    DevNameTmp = "PIC24HJ32GP304"
                Case &H6550000
                    DevNameTmp = "PIC24HJ64GP202"
                Case &H6570000
                    DevNameTmp = "PIC24HJ64GP204"
                Case &H6650000
                    DevNameTmp = "PIC24HJ128GP202"
                Case &H6670000
                    DevNameTmp = "PIC24HJ128GP204"
                Case &H6750000
                    DevNameTmp = "PIC24HJ64GP502"
                Case &H6770000
                    DevNameTmp = "PIC24HJ64GP504"
                Case &H67D0000
                    DevNameTmp = "PIC24HJ128GP502"
                Case &H67F0000
                    DevNameTmp = "PIC24HJ128GP504"
                ' These A-suffixed names are reached directly by their own IDs rather than through
                ' DevName. For example, masked &H7710000 returns "PIC24HJ256GP206A" whatever
                ' DevName holds.
                Case &H7710000
                    DevNameTmp = "PIC24HJ256GP206A"
                Case &H7730000
                    DevNameTmp = "PIC24HJ256GP210A"
                Case &H77B0000
                    DevNameTmp = "PIC24HJ256GP610A"
                Case &H7B70000
                    DevNameTmp = "dsPIC33FJ256MC510A"
                Case &H7BF0000
                    DevNameTmp = "dsPIC33FJ256MC710A"
                Case &H7F50000
                    DevNameTmp = "dsPIC33FJ256GP506A"
                Case &H7F70000
                    DevNameTmp = "dsPIC33FJ256GP510A"
                Case &H7FF0000
                    DevNameTmp = "dsPIC33FJ256GP710A"
                ' &H8000000–&H8030000 are dsPIC33FJ names and &H8080000–&H80B0000 are PIC24HJ
                ' names. The family for each comes from the Contains tests, not from the Case.
                Case &H8000000
                    DevNameTmp = "dsPIC33FJ12MC201"
                Case &H8010000
                    DevNameTmp = "dsPIC33FJ12MC202"
                Case &H8020000
                    DevNameTmp = "dsPIC33FJ12GP201"
                Case &H8030000
                    DevNameTmp = "dsPIC33FJ12GP202"
                Case &H8080000
                    DevNameTmp = "PIC24HJ12MC201"
                Case &H8090000
                    DevNameTmp = "PIC24HJ12MC202"
                Case &H80A0000
                    DevNameTmp = "PIC24HJ12GP201"
                Case &H80B0000
                    DevNameTmp = "PIC24HJ12GP202"
                ' Masked &HB090000 gives "PIC24F32KA101". That name contains none of "dsPIC30F",
                ' "dsPIC33F", "PIC24H" or "PIC24FJ", so only the final "KA" test fires and
                ' FamilyTmp becomes PIC24FK.
                Case &HB090000
                    DevNameTmp = "PIC24F32KA101"
                Case &HB0B0000
                    DevNameTmp = "PIC24F32KA102"
                ' &HC000000–&HC060000 are GS names. They contain "dsPIC33F" and not "KA", so they
                ' report dsPIC33F.
                Case &HC000000
                    DevNameTmp = "dsPIC33FJ06GS101"
                Case &HC010000
                    DevNameTmp = "dsPIC33FJ06GS102"
                Case &HC020000
                    DevNameTmp = "dsPIC33FJ06GS202"
                Case &HC030000
                    DevNameTmp = "dsPIC33FJ16GS502"
                Case &HC040000
                    DevNameTmp = "dsPIC33FJ16GS402"
                Case &HC050000
                    DevNameTmp = "dsPIC33FJ16GS504"
                Case &HC060000
                    DevNameTmp = "dsPIC33FJ16GS404"
                ' &HD000000–&HD0A0000 are further KA names. For example, "PIC24F04KA201" gets
                ' family PIC24FK from the last test alone.
                Case &HD000000
                    DevNameTmp = "PIC24F04KA201"
                Case &HD010000
                    DevNameTmp = "PIC24F16KA101"
                Case &HD020000
                    DevNameTmp = "PIC24F04KA200"
                Case &HD030000
                    DevNameTmp = "PIC24F16KA102"
                Case &HD080000
                    DevNameTmp = "PIC24F08KA101"
                Case &HD0A0000
                    DevNameTmp = "PIC24F08KA102"
                ' From &HF030000 on, dsPIC33FJ and PIC24HJ names are mixed. Each one gets its
                ' family from whichever of "dsPIC33F" or "PIC24H" it contains.
                Case &HF030000
                    DevNameTmp = "dsPIC33FJ16MC304"
                Case &HF070000
                    DevNameTmp = "dsPIC33FJ16GP304"
                Case &HF090000
                    DevNameTmp = "dsPIC33FJ32MC202"
                Case &HF0B0000
                    DevNameTmp = "dsPIC33FJ32MC204"
                Case &HF0D0000
                    DevNameTmp = "dsPIC33FJ32GP202"
                Case &HF0F0000
                    DevNameTmp = "dsPIC33FJ32GP204"
                Case &HF110000
                    DevNameTmp = "PIC24HJ16MC302"
                Case &HF120000
                    DevNameTmp = "PIC24HJ16MC304"
                Case &HF170000
                    DevNameTmp = "PIC24HJ16GP304"
                Case &HF190000
                    DevNameTmp = "PIC24HJ32MC202"
                Case &HF1B0000
                    DevNameTmp = "PIC24HJ32MC204"
                Case &HF1D0000
                    DevNameTmp = "PIC24HJ32GP202"
                Case &HF1F0000
                    DevNameTmp = "PIC24HJ32GP204"
                ' &H10010000 and up are PIC24FJ GA and GB names. "PIC24FJ64GB106" matches only
                ' "PIC24FJ", so FamilyTmp is PIC24FJ.
                Case &H10010000
                    DevNameTmp = "PIC24FJ64GB106"
                Case &H10030000
                    DevNameTmp = "PIC24FJ64GB108"
                Case &H10070000
                    DevNameTmp = "PIC24FJ64GB110"
                Case &H10080000
                    DevNameTmp = "PIC24FJ128GA106"
                Case &H10090000
                    DevNameTmp = "PIC24FJ128GB106"
                Case &H100A0000
                    DevNameTmp = "PIC24FJ128GA108"
                Case &H100B0000
                    DevNameTmp = "PIC24FJ128GB108"
                Case &H100E0000
                    DevNameTmp = "PIC24FJ128GA110"
                Case &H100F0000
                    DevNameTmp = "PIC24FJ128GB110"
                Case &H10100000
                    DevNameTmp = "PIC24FJ192GA106"
                Case &H10110000
                    DevNameTmp = "PIC24FJ192GB106"
                Case &H10120000
                    DevNameTmp = "PIC24FJ192GA108"
                Case &H10130000
                    DevNameTmp = "PIC24FJ192GB108"
                Case &H10160000
                    DevNameTmp = "PIC24FJ192GA110"
                Case &H10170000
                    DevNameTmp = "PIC24FJ192GB110"
                Case &H10180000
                    DevNameTmp = "PIC24FJ256GA106"
                Case &H10190000
                    DevNameTmp = "PIC24FJ256GB106"
                Case &H101A0000
                    DevNameTmp = "PIC24FJ256GA108"
                Case &H101B0000
                    DevNameTmp = "PIC24FJ256GB108"
                Case &H101E0000
                    DevNameTmp = "PIC24FJ256GA110"
                Case &H101F0000
                    DevNameTmp = "PIC24FJ256GB110"
                ' The highest IDs, &H40000000–&H40090000, are dsPIC33FJ GS names and end with
                ' family dsPIC33F.
                Case &H40000000
                    DevNameTmp = "dsPIC33FJ32GS406"
                Case &H40010000
                    DevNameTmp = "dsPIC33FJ64GS406"
                Case &H40020000
                    DevNameTmp = "dsPIC33FJ32GS606"
                Case &H40030000
                    DevNameTmp = "dsPIC33FJ64GS606"
                Case &H40040000
                    DevNameTmp = "dsPIC33FJ32GS608"
                Case &H40050000
                    DevNameTmp = "dsPIC33FJ64GS608"
                Case &H40080000
                    DevNameTmp = "dsPIC33FJ32GS610"
                Case &H40090000
                    DevNameTmp = "dsPIC33FJ64GS610"

                Case Else
                    ' FamilyTmp is 0 here, so the name-based tests below leave it at 0 for an
                    ' unknown ID.
                    FamilyTmp = 0

            End Select

            ' For the 24-bit core the family is not set case by case but derived afterwards from
            ' the chosen name. For example, "dsPIC33FJ128GP206A" contains "dsPIC33F" and gives
            ' dsPIC33F, and "PIC24HJ64GP206" gives PIC24H. When nothing matched, DevNameTmp is ""
            ' and none of these tests hit, so FamilyTmp stays 0.
            If DevNameTmp.Contains("dsPIC30F") Then FamilyTmp = dsPIC30F
            ' The dsPIC30F and dsPIC33F tests cannot both hit the same name, because the two
            ' prefixes differ in one digit. For example, "dsPIC30F6010A" ends as dsPIC30F.
            If DevNameTmp.Contains("dsPIC33F") Then FamilyTmp = dsPIC33F
            ' No name in the 24-bit table contains both "dsPIC33F" and "PIC24H", so this line sets
            ' the family only for PIC24H names.
            If DevNameTmp.Contains("PIC24H") Then FamilyTmp = PIC24H
            ' The PIC24FJ names in this table contain "GA" or "GB" and not "KA", so PIC24FJ is
            ' their final family. "PIC24FJ" also does not contain "PIC24H", so these two tests
            ' never overlap.
            If DevNameTmp.Contains("PIC24FJ") Then FamilyTmp = PIC24FJ
            ' These tests run in order and each later hit overwrites FamilyTmp, so the "KA" test
            ' has to stay last. For example, "PIC24F32KA101" matches none of the earlier prefixes
            ' and ends as PIC24FK; a later test placed after this one would override it.
            If DevNameTmp.Contains("KA") Then FamilyTmp = PIC24FK

        End If

        'ビット数をセット（HEX変換に使っている）
        Select Case Core
            ' j is set after the lookup but is used only by the no-match messages. A successful
            ' lookup does not use it.
            Case 14
                ' Cores 14 and 16 share the value 4, and core 24 uses 8.
                j = 4
            ' Core 16 uses the same four digits as core 14, so a 16-bit reading is printed at the
            ' same width in the message.
            Case 16
                j = 4
            ' Core 24 gets eight digits, enough to show IDs as wide as &H40090000 from the 24-bit
            ' table.
            Case 24
                j = 8
        End Select

        ' An empty DevNameTmp is the only failure signal, and the caller receives "" from the
        ' Return below. Info is filled in before UpdateInfo and UpdateMsg("N") are called.
        If (DevNameTmp = "") Then

            ' The all-zero and all-one tests look only at the masked bits. A reading whose masked
            ' part is all ones still gets the "all '1'" text even if bits outside the mask differ.
            ' The message itself prints the raw DeviceIDTemp, not the masked value.
            If ((DeviceIDTemp And DeviceIDmask) = 0) Then
                ' For example, with DeviceIDTemp = 0 and core 14, the text ends with Dec2Hex(0, 4)
                ' followed by "h". A masked value of 0 always arrives here, because no Case in any
                ' of the three blocks is 0.
                Info = "デバイスIDが一致しません(デバイスの応答がすべて'0')！ Read: " & Dec2Hex(DeviceIDTemp, j) & "h"
            ElseIf ((DeviceIDTemp And DeviceIDmask) = DeviceIDmask) Then
                ' This branch is reached only after the table lookup has failed. A listed ID that
                ' happened to equal the mask would already have been named and would never produce
                ' this text.
                Info = "デバイスIDが一致しません(デバイスの応答がすべて'1')！ Read: " & Dec2Hex(DeviceIDTemp, j) & "h"
            Else
                ' Any other masked value is a readable ID that has no entry in the table for the
                ' current core.
                Info = "読み取ったデバイスID " & Dec2Hex(DeviceIDTemp, j) & "h とデバイス名が一致しません！ "
            End If

            ' UpdateInfo is called after Info has been assigned in whichever of the three branches
            ' ran, so it sees the message for the current reading.
            UpdateInfo()
            ' UpdateMsg("N") follows UpdateInfo. Both run only on the failure path, so a
            ' successful lookup returns without calling either of them.
            UpdateMsg("N")
            ' This path always returns "", so a failed lookup is told apart by the empty string.
            Return DevNameTmp

        End If

        ' This point is reached only with a non-empty name, and FamilyTmp holds the family set by
        ' the rules above.
        Return DevNameTmp

    End Function

#End Region

End Module
End Namespace
