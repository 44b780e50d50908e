''' <summary>
''' Translates shared selections held in SuDeclar into one integer, SuDeclar.NoOfForm, through a
''' fixed lookup table. The outer key is the string in PGselectDetail and the inner key is the
''' string in MillerSelect. For four outer keys, a third setting, 單斜晶系bc, picks between two inner
''' tables. Nothing is returned: callers set the inputs on SuDeclar, call the sub, then read
''' NoOfForm. Any combination the table does not list leaves NoOfForm as it was before the call.
''' </summary>
Module SuMakeStep
    ''' <summary>
    ''' Takes no arguments and writes only SuDeclar.NoOfForm, so it must run after PGselectDetail,
    ''' MillerSelect and, where used, 單斜晶系bc have been set. NoOfForm is never reset first. If the
    ''' pair matches no entry, a value left by an earlier call stays in place, so a caller that
    ''' needs to detect a miss must put its own marker value into NoOfForm before calling.
    ''' </summary>
    Public Sub DecideNameOfForm()
        ' Select Case compares the whole string under the module's Option Compare setting, and
        ' there is no Case Else. A key that is not listed, even one with a trailing space, skips
        ' every branch. Keys that differ only by a star, such as 3 and 3*, are separate entries
        ' with separate tables.
        Select Case SuDeclar.PGselectDetail
            ' Only hkl is handled here. With key 1 and MillerSelect 001, no line fires and
            ' NoOfForm keeps its old value.
            Case "1"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 1
            ' The inner lines are separate If statements rather than ElseIf, so each one is
            ' evaluated. Each MillerSelect key appears at most once per branch, so at most one
            ' assignment takes effect.
            Case "2"
                ' Any value of 單斜晶系bc other than the exact string c, including an empty one, falls
                ' to the Else table. The c table lists hk0 and 001, while the other lists h0l and
                ' 010. Example: key 2 with 單斜晶系bc not c and MillerSelect hk0 matches nothing in
                ' the Else table, so NoOfForm is untouched.
                If SuDeclar.單斜晶系bc = "c" Then
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 4
                    If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 2
                    If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
                Else
                    ' Gives the same numbers as the c table, 4, 2 and 1, but keyed on h0l and 010
                    ' instead of hk0 and 001.
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 4
                    If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 2
                    If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 1
                End If
            ' Four entries share 15, three share 9, and 001 alone gives 1. The entries 0kl, 010
            ' and 111 are not listed for this key, so they leave NoOfForm unchanged.
            Case "3"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 15
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 15
                ' HHl and hhL differ only in letter case, so telling them apart depends on binary
                ' string comparison, the Visual Basic default. Under Option Compare Text, an input
                ' of either spelling would match both lines and the later one would win. Here both
                ' give 15, so the result is the same, but in tables where they differ the outcome
                ' would change.
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 15
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 15
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Same grouping as key 3, with 17, 11 and 1 in place of 15, 9 and 1. The If lines come
            ' in a different order, but because the keys are distinct, order does not change the
            ' result.
            Case "4"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Same grouping again, with 19, 13 and 1.
            Case "6"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Like key 1, only hkl is listed, but the value is 2 rather than 1.
            Case "1*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 2
            ' Repeats the key 2 tables line for line, including the 單斜晶系bc split, with identical
            ' numbers.
            Case "2*"
                If SuDeclar.單斜晶系bc = "c" Then
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 4
                    If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 2
                    If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
                Else
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 4
                    If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 2
                    If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 1
                End If
            ' Compared with key 3, the first four entries give 30 instead of 15, hk0, 100 and 110
            ' give 13 instead of 9, and 001 gives 2 instead of 1. Example: 3* with MillerSelect
            ' h0l sets NoOfForm to 30.
            Case "3*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Here hkl, HHl, hhL and h0l share 8, which is lower than the 11 given for hk0, 110
            ' and 100. In key 4 it is the first group that has the larger value.
            Case "4*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 8
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 8
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 8
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 8
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Follows key 6's grouping, with 21, 9 and 2.
            Case "6*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' This key also splits on 單斜晶系bc, but the smaller numbers are swapped relative to key
            ' 2. Here hk0 (or h0l) gives 1 and 001 (or 010) gives 2, the reverse of key 2's 2 and
            ' 1.
            Case "1m"
                If SuDeclar.單斜晶系bc = "c" Then
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 4
                    If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 1
                    If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
                Else
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 4
                    If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 1
                    If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 2
                End If
            ' Unlike the split keys, 0kl, h0l, hk0, 100, 010 and 001 all sit in one table, so
            ' 單斜晶系bc has no effect here. Example: MillerSelect 010 sets NoOfForm to 2 whatever
            ' 單斜晶系bc holds.
            Case "2m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 6
                If SuDeclar.MillerSelect = "0kl" Then SuDeclar.NoOfForm = 3
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 3
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 2
                If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 2
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Two keys share one table. Unlike key 3, hkl and hk0 get their own values, 16 and 10,
            ' each one more than the 15 and 9 of the entries beside them.
            Case "3m", "3m1"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 16
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 15
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 15
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 15
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 10
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Uses the same hkl, hk0 and 001 values as 3m (16, 10 and 1). However, h0l, HHl and
            ' hhL give 19 rather than 15, and 100 and 110 give 13 rather than 9, so 3m and 31m
            ' disagree on those five entries.
            Case "31m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 16
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 10
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Key 4's table, with hkl raised to 18 and hk0 raised to 12; the rest match key 4.
            Case "4m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 18
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 17
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 12
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Key 6's table, with hkl raised to 20 and hk0 raised to 14; the rest match key 6.
            Case "6m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 20
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 19
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 14
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 1
            ' Like 2m, this table covers all of 0kl, h0l, hk0, 100, 010 and 001. Here 0kl, h0l and
            ' hk0 share 5, the three remaining entries share 2, and hkl gives 8.
            Case "222"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 8
                If SuDeclar.MillerSelect = "0kl" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 2
                If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 2
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Shared by two keys. Example: 312 with MillerSelect hhL gives 21, while the next key,
            ' 321, gives 30 for the same entry.
            Case "322", "312"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 31
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 10
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Differs from 322/312 in h0l, HHl and hhL (30 against 21) and in 100 and 110 (13
            ' against 9). The values for hkl (31), hk0 (10) and 001 (2) are the same.
            Case "321"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 31
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 10
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' hkl gives 29, and HHl, hhL and h0l share 23.
            Case "422"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 29
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 12
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Compare 6/m further down: h0l, HHl, hhL, 100, 110 and 001 carry the same values
            ' there (25, 13 and 2), while hkl and hk0 differ.
            Case "622"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 33
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 14
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' The five keys 233, 432, 23*3*, 43*2* and 4*32* accept a different set of entries:
            ' 111 is listed, while 001, h0l, 0kl and 010 are not. For example, 233 with
            ' MillerSelect 001 leaves NoOfForm unchanged.
            Case "233"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 36
                ' HHl and hhL give different values here, 39 and 40, so a case-insensitive
                ' comparison would change the outcome. An input of HHl would also match the hhL
                ' line below and end as 40.
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 39
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 40
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 34
                If SuDeclar.MillerSelect = "111" Then SuDeclar.NoOfForm = 38
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 44
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 42
            ' Shares 100 (42) and 110 (44) with 233, but every other entry differs.
            Case "432"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 37
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 46
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 45
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 47
                If SuDeclar.MillerSelect = "111" Then SuDeclar.NoOfForm = 43
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 44
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 42
            ' Takes its HHl, hhL and 111 values from 432 (46, 45 and 43) and its hk0 value from
            ' 233 (34), with its own hkl value of 35.
            Case "23*3*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 35
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 46
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 45
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 34
                If SuDeclar.MillerSelect = "111" Then SuDeclar.NoOfForm = 43
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 44
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 42
            ' Identical to 432 except for hkl, which gives 48 instead of 37.
            Case "43*2*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 48
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 46
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 45
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 47
                If SuDeclar.MillerSelect = "111" Then SuDeclar.NoOfForm = 43
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 44
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 42
            ' Shared by two keys. Its values for h0l, HHl, hhL, 100, 110 and 001 equal those of
            ' 6/m (25, 13 and 2), with hkl 32 and hk0 14.
            Case "3*22*", "3*m1"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 32
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 14
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Differs from the preceding shared table only in h0l, HHl and hhL, which give 30
            ' instead of 25.
            Case "3*1m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 32
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 30
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 14
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Example: 4*2m with HHl gives 27, while 4*m2 below gives 23 for the same entry.
            Case "4*22*", "4*2m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 28
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 27
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 27
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 12
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Not grouped with 4*22*. Besides HHl and hhL (23 against 27), h0l gives 8 here
            ' instead of 23, while hkl (28) and the remaining values are shared.
            Case "4*m2"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 28
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 8
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 12
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Two keys share this table, so a change here applies to both.
            Case "6*22*", "6*m2"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 22
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 10
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            Case "6*2m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 22
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 21
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 10
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 9
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Matches 233 for HHl, hhL and 111 (39, 40 and 38) and matches 432 for hk0 (47), while
            ' hkl gives 41.
            Case "4*32*"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 41
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 39
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 40
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 47
                If SuDeclar.MillerSelect = "111" Then SuDeclar.NoOfForm = 38
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 44
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 42
            ' Third use of the 單斜晶系bc split. Both branches give 5 for hkl and 2 for the other two
            ' entries, so the split only decides which entries are accepted. With 單斜晶系bc not c,
            ' MillerSelect 001 matches nothing.
            Case "2/m"
                If SuDeclar.單斜晶系bc = "c" Then
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 5
                    If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 2
                    If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
                Else
                    If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 5
                    If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 2
                    If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 2
                End If
            ' Same grouping as key 4, but with 23 in place of 17 and 2 for 001.
            Case "4/m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Key 6's grouping, with 25, 13 and 2.
            Case "6/m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' The 222 table, with hkl lowered from 8 to 7.
            Case "222/m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 7
                If SuDeclar.MillerSelect = "0kl" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 5
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 2
                If SuDeclar.MillerSelect = "010" Then SuDeclar.NoOfForm = 2
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Close to 422: hkl gives 24 instead of 29, and all other entries match.
            Case "422/m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 24
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 23
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 12
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 11
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
            ' Close to 622: hkl gives 26 instead of 33, and all other entries match.
            Case "622/m"
                If SuDeclar.MillerSelect = "hkl" Then SuDeclar.NoOfForm = 26
                If SuDeclar.MillerSelect = "h0l" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "HHl" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hhL" Then SuDeclar.NoOfForm = 25
                If SuDeclar.MillerSelect = "hk0" Then SuDeclar.NoOfForm = 14
                If SuDeclar.MillerSelect = "100" Then SuDeclar.NoOfForm = 13
                If SuDeclar.MillerSelect = "110" Then SuDeclar.NoOfForm = 13
                ' Last entry. After End Select, control leaves the sub with NoOfForm either set
                ' or, on no match, unchanged.
                If SuDeclar.MillerSelect = "001" Then SuDeclar.NoOfForm = 2
        End Select
    End Sub
End Module
