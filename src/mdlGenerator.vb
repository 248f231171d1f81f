''' <summary>
''' Holds two substitution tables that pair each of 78 plain characters with a code string, an
''' encode and decode routine for each table, a license-file reader, and a routine that spells a
''' number out in Indonesian words. TulisKode and TulisKode2 replace each character with its code
''' from arrB or arrB2 and turn carriage returns into a fixed marker. BacaKode and BacaKode2 reverse
''' this by replacing codes with characters and the marker with CR LF, so text must be decoded by
''' the routine whose table encoded it. BacaLisensi reads a file the user picks, strips every copy
''' of the block returned by strRuwet, and splits the rest into fields. Terbilang uses only its own
''' locals and does not touch the tables.
''' </summary>
Module mdlGenerator
    ''' <summary>
    ''' Plain alphabet, where index i pairs with index i in arrB and arrB2; its 78 entries are
    ''' distinct single characters, which the 0 To 77 loops below depend on.
    ''' </summary>
    Private arrA() As String = {"A", "B", "C", "D", "E", "F", "G", "H", "I", _
                            "J", "K", "L", "M", "N", "O", "P", "Q", "R", "S", _
                            "T", "U", "V", "W", "X", "Y", "Z", "a", "b", "c", _
                            "d", "e", "f", "g", "h", "i", "j", "k", "l", "m", _
                            "n", "o", "p", "q", "r", "s", "t", "u", "v", "w", _
                            "x", "y", "z", "0", "1", "2", "3", "4", "5", "6", _
                            "7", "8", "9", "@", ",", ".", ":", "(", ")", "-", _
                            "_", "&", " ", "/", "\", "=", "*", ";", "'"}

    ''' <summary>
    ''' Codes for the first table, one per arrA index; TulisKode writes them with no separator, so
    ''' decoding relies on finding each code again by plain substring replacement.
    ''' </summary>
    Private arrB() As String = {"t34tg", "erw43t", "g34t32", "#@4F0", "_$jf)ig", "BMKL,4", "F$)_%#", ">:r#{f", "f#)(JTM", "m%($-,", _
                             "$t(k:g", "GSFK0-", "kfpkss)", "gl>R)$", "HK$)T$>", "T$_t=5;", "4-#0$IY$)+", ")#Rkt$", "09u9*#R", ")U)UFEJ", _
                             "fjisj(U", "FEI304ru", "joF)U$T", "04ut(Tg", "T$ugs_(", "G<MVP,", ">,;gsk;p", "sPI04,", "$U()G.msg", "PG$.4tm5", _
                             "%$305;t", "$+OK=g4wg", ")$$#FK", "kd403f,", "f54'f[4", "wefdlw-4", "f3-fi-z57", "f40z69j4", "fz90468k", "f_+f0g5", _
                             "g53-ik3", "34r-x359j", "g54j9jp3\", "g4-kb65m0", "n50695h\", "09540=g54", "g4h640ik", "fel,04-3", "fel,.fle3;", "g4-30i03k,", _
                             "fe,;pe03", "4r0-h5h;ke", "e-3[sfk]", "s]]a[f4r0,", "er-k4gks", "\||lfe", "g45-ih5\n", "llsplf[gte", "5-ka-0k", "kg4-kh65", "g4-5j49jg45", _
                             "ef,hy-5k6,", "h65k-0j", "h6--rleep", "e=40-5", "h60h4-h", "4h=ieep", "e=-o=h5", "h56=h5===5h", "h6=4-54=3", "g5-5=66-4gh", _
                             "ho54-oh4", ",.cv;e;.4", "4g04z;g4", "3T4ghehe5", "hbn 6y5", "j53s32k+-", "T$Yhj6=r3"}

    ''' <summary>
    ''' Second code table, read only by TulisKode2 and BacaKode2; it must keep its 78 entries
    ''' aligned by index with arrA.
    ''' </summary>
    Private arrB2() As String = {"t304tg", "erwH43t", "g34S4t32", "#@G4F0", "H_$jf)ig", "BPMS2KL,4", "FD43S$)_D%#", ">64:r#{f", "f#GB,)(JS_TM", "m%($-d,", _
                          "$Gtds(k:g", "GSFK0r-", "k=fpk32ss)", "glfr>R)$", "HK$r3)T$>", "T4f$_t=5;", "gs[4-#0$IY$)+", ")#R3f'F kt$", "09uf-=9*#R", ")U)UF32fdeb.bfFEJ", _
                          "fj5Gfe43 f;lfisj(U", "FfegEI304sru", "jvfs eoF)U$T", "04ufesbgt(Tg", "Tbggfs$ugs_(", "GdsegbsS<MVP,", ">,;gsk;fvm,Ep", "sPIGDeEpEv04,", "$vev,EdfgU()G.msg", "PytbdevG$.4tm5", _
                          "%rvrrgFf$305;t", "$+OK=g4wfrfegvpeg", ")$re23fv$#FK", "kd4rr3g3d03f,", "f5SDFvr3gkso4g-f[4", "wefdlwpfrobg-4", "fbgbg3-fi-z57", "f40z69j4", "fz90468k", "f_+f0g5", _
                          "g53-ik3", "34r-x359j", "g54j9jp3\", "g4-kb65m0", "n50695h\", "09540=g54", "g4h640ik", "fel,04-3", "fel,.fle3;", "g4-30i03k,", _
                          "fe,;pe03", "4r0-h5h;ke", "e-3[sfk]", "s]]a[f4r0,", "er-k4gks", "\|Rggr_rgr|lfe", "r2g034g45-ih5\n", "lls2fplf[gte", "vr-345-ka-0k", "kg4-kh65", "g4-5j49jGRlprmkg45", _
                          "ef,hy-5k6,", "h65k-0j", "h6--rf43vagleep", "e=40-5", "h60h4-h", "4h=22gp,zAdFieep", "e=-o=h5", "h56=h5===5h", "h6=4-54=3", "g5-5=66-4gh", _
                          "ho54-oh4", ",.reb]rre3cv;e;.4", "4g04z;b52+feg4", "3T4ghehwvf3hb-0b5e5", "hbnb4b3 6y5", "j543s32kv454+-", "T$Yhj643g6g6=r3"}

    Public strLisensi As String

    ''' <summary>
    ''' Decodes TulisKode output by replacing every occurrence of arrB(i) with arrA(i) for each
    ''' index in order. Each pass runs on the string already rewritten by earlier passes, so the
    ''' result depends on table order; the line-break marker is restored only after all codes.
    ''' </summary>
    Public Function BacaKode(ByVal str As String) As String
        For i = 0 To 77
            str = Replace(str, arrB(i), arrA(i))
        Next

        ' Each marker becomes CR LF, so a source CR LF comes back as CR LF and a lone CR comes
        ' back as CR LF, while a lone LF was dropped during encoding and is not recovered.
        Return Replace(str, "_KG$9tjt4236lj.l", vbCrLf)
    End Function

    ''' <summary>
    ''' Encodes text one character at a time. A character equal to an arrA entry adds the matching
    ''' arrB code, and any other character, such as LF or tab, is dropped. Example: "Ab" gives
    ''' arrB(0) followed by arrB(27), because "A" is arrA(0) and "b" is arrA(27). Empty input
    ''' returns an empty string.
    ''' </summary>
    Public Function TulisKode(ByVal str As String) As String
        Dim strTulis As String = ""
        For intLoop As Integer = 1 To Len(str)
            Dim strHuruf As String = Mid(str, intLoop, 1)
            For No As Integer = 0 To 77
                Dim strKode As String = arrA(No)
                If strHuruf = strKode Then
                    strTulis = strTulis & arrB(No)
                End If
            Next
            ' A carriage return has no arrA entry, so it is written as the fixed marker that
            ' BacaKode turns back into CR LF.
            If Asc(strHuruf) = 13 Then
                strTulis = strTulis & "_KG$9tjt4236lj.l"
            End If
        Next

        Return strTulis
    End Function

    ''' <summary>
    ''' Same decoding as BacaKode but against arrB2; TulisKode2 output must be decoded here and not
    ''' with BacaKode, because the two tables differ.
    ''' </summary>
    Public Function BacaKode2(ByVal str As String) As String
        For i = 0 To 77
            str = Replace(str, arrB2(i), arrA(i))
        Next

        Return Replace(str, "_KG$9tjt4236lj.l", vbCrLf)
    End Function

    ''' <summary>
    ''' Mirror of TulisKode built on arrB2, with the same rules for unmatched characters and
    ''' carriage returns.
    ''' </summary>
    Public Function TulisKode2(ByVal str As String) As String
        Dim strTulis As String = ""
        For intLoop As Integer = 1 To Len(str)
            Dim strHuruf As String = Mid(str, intLoop, 1)
            For No As Integer = 0 To 77
                Dim strKode As String = arrA(No)
                If strHuruf = strKode Then
                    strTulis = strTulis & arrB2(No)
                End If
            Next
            If Asc(strHuruf) = 13 Then
                strTulis = strTulis & "_KG$9tjt4236lj.l"
            End If
        Next

        Return strTulis
    End Function

    ''' <summary>
    ''' Returns a fixed encoded block that BacaLisensi removes from license file text before
    ''' splitting it into fields.
    ''' </summary>
    Public Function strRuwet() As String
        Dim str As String = "Dim str As String"
        ' The doubled quote at the very end makes a literal quote character the last character of
        ' the value. The value must match the file text exactly for the Replace in BacaLisensi to
        ' remove it.
        str = "#@4F0%$305;tf_+f0g5)$$#FK>,;gsk;pf_+f0g5ho54-oh4kd403f,g53-ik3g4-kb65m0fz90468k>,;gsk;p09540=g54h6--rleep" & _
                "09u9*#R>,;gsk;pf40z69j4>,;gsk;pfz90468kho54-oh4n50695h\%$305;twefdlw-4>,;gsk;pkd403f,09540=g54%$305;tg4-kb65m0>,;gsk;p" & _
                "ho54-oh4sPI04,>,;gsk;p)$$#FKf54'f[4ho54-oh4f3-fi-z57f54'f[409540=g54>,;gsk;pho54-oh4n50695h\%$305;tfz90468kg4h640ik>,;gsk;p" & _
                "e=40-5ho54-oh409u9*#R%$305;tfz90468kg53-ik3)$$#FK>,;gsk;pho54-oh4f#)(JTMsPI04,g4h640ik,.cv;e;.4erw43t>,;gsk;p" & _
                "34r-x359j>,;gsk;pf3-fi-z57ho54-oh4n50695h\%$305;tf40z69j4>,;gsk;pf40z69j4g4h640ikho54-oh4sPI04,%$305;tg4-kb65m0" & _
                "f40z69j4f54'f[4fz90468k34r-x359j>,;gsk;pkd403f,ho54-oh4g4-kb65m0>,;gsk;pkd403f,fz90468k>,;gsk;p09540=g54ho54-oh4" & _
                "PG$.4tm5>,;gsk;pf_+f0g5ho54-oh4sPI04,>,;gsk;pg4-kb65m0>,;gsk;pf3-fi-z57>,;gsk;pkd403f,ho54-oh4PG$.4tm5>,;gsk;p" & _
                "g4-kb65m0f54'f[4ho54-oh4t34tgf40z69j4f40z69j4>,;gsk;pkd403f,ho54-oh409u9*#RjoF)U$T)U)UFEJe=40-5ho54-oh4t34tgfz90468k" & _
                "f54'f[4f_+f0g5f#)(JTM)U)UFEJ>:r#{fGSFK0-t34tgho54-oh44h=ieepf#)(JTM09540=g5409540=g54f54'f[4kd403f,>,;gsk;pPG$.4tm5" & _
                "g4h640ikho54-oh4)U)UFEJkd403f,>,;gsk;pf40z69j4>,;gsk;psPI04,>,;gsk;p09540=g54f54'f[4ho54-oh4>,;gsk;pf40z69j4ho54-oh4" & _
                "GSFK0-g4h640ik)$$#FKkd403f,>,;gsk;pkd403f,ho54-oh4>,;gsk;pf40z69j4ho54-oh4t34tgg4-kb65m0>,;gsk;psPI04,f54'f[4fe,;pe03" & _
                ">,;gsk;pkd403f,ho54-oh4sPI04,f54'f[4ho54-oh4f#)(JTMf_+f0g5PG$.4tm5g53-ik3f_+f0g5%$305;tn50695h\f54'f[4>,;gsk;p" & _
                ",.cv;e;.4ho54-oh4T$_t=5;%$305;tg4-kb65m0n50695h\>,;gsk;p09540=g54g4h640ik>,;gsk;pf_+f0g5ho54-oh4kfpkss)>,;gsk;p" & _
                "kd403f,>,;gsk;pn50695h\f54'f[4n50695h\fel,.fle3;>,;gsk;pho54-oh4erw43t>,;gsk;pkd403f,>,;gsk;pn50695h\>,;gsk;p" & _
                "ho54-oh4t34tgg4-kb65m0>,;gsk;psPI04,ho54-oh409u9*#R%$305;th56=h5===5hho54-oh4f#)(JTMf_+f0g5PG$.4tm5g53-ik3f_+f0g5" & _
                "%$305;tn50695h\f54'f[4>,;gsk;pe=-o=h5ho54-oh4>,;gsk;pPG$.4tm5>,;gsk;pf40z69j4>,;gsk;pkd403f,ho54-oh4g53-ik3g4-kb65m0" & _
                ")$$#FK>,;gsk;pf_+f0g5f54'f[4n50695h\>,;gsk;pn50695h\f54'f[4ho54-oh409540=g54f54'f[4f_+f0g5)$$#FKf3-fi-z57>,;gsk;p" & _
                "09540=g54ho54-oh4gl>R)$>,;gsk;pn50695h\f54'f[4g53-ik3f_+f0g5>,;gsk;pf40z69j4ho54-oh4fe,;pe03>,;gsk;pf_+f0g5)$$#FK" & _
                "ho54-oh4sPI04,%$305;tg4-kb65m0>,;gsk;pf_+f0g5)$$#FK)$$#FKg53-ik309540=g54>,;gsk;pf3-fi-z57>,;gsk;pf_+f0g5ho54-oh4" & _
                "n50695h\%$305;tf40z69j4g4h640ikg4-kb65m0g4h640ikkd403f,ho54-oh4fz90468k>,;gsk;pkd403f,>,;gsk;pn50695h\f54'f[4" & _
                "n50695h\fel,.fle3;>,;gsk;pho54-oh4>,;gsk;p09540=g54>,;gsk;pg4h640ikho54-oh434r-x359j%$305;tfz90468ksPI04,%$305;t" & _
                "f40z69j4>,;gsk;pwefdlw-4>,;gsk;pg4-kb65m0ho54-oh4erw43t>,;gsk;pkd403f,>,;gsk;pn50695h\>,;gsk;pho54-oh4t34tgg4-kb65m0" & _
                ">,;gsk;psPI04,e=40-5ho54-oh4fz90468kg4h640ikf40z69j4>,;gsk;pf54'f[4ho54-oh4PG$.4tm5>,;gsk;pg4-kb65m0f54'f[4ho54-oh4" & _
                "m%($-,g4h640ikg4-kb65m0g4h640ikn50695h\>,;gsk;pf_+f0g5ho54-oh4T$_t=5;%$305;tf_+f0g5PG$.4tm5f54'f[4PG$.4tm5f54'f[4" & _
                "f3-fi-z57>,;gsk;pf_+f0g5ho54-oh4erw43t>,;gsk;pkd403f,>,;gsk;pn50695h\>,;gsk;pho54-oh4t34tgg4-kb65m0>,;gsk;psPI04," & _
                "ho54-oh44h=ieepT$_t=5;erw43tt34tge=-o=h5h6--rleepho54-oh4erw43t>,;gsk;pkd403f,>,;gsk;pn50695h\>,;gsk;pho54-oh4" & _
                "g5-5=66-4ghho54-oh409u9*#R>,;gsk;pn50695h\09540=g54g4-kb65m0>,;gsk;pho54-oh4t34tgg4-kb65m0>,;gsk;psPI04,ho54-oh4" & _
                "4h=ieeperw43t09u9*#Rt34tge=-o=h5h6--rleepho54-oh4)U)UFEJ>,;gsk;pg4-kb65m0wefdlw-4>,;gsk;pfz90468k>,;gsk;pkd403f," & _
                "ho54-oh4t34tgg4-kb65m0>,;gsk;psPI04,ho54-oh44h=ieep)U)UFEJt34tge=-o=h5ho54-oh4kd403f,f54'f[4f_+f0g5)$$#FK)$$#FK" & _
                ">,;gsk;pho54-oh4#@4F0f54'f[4g4-kb65m0>,;gsk;pn50695h\>,;gsk;p09540=g54ho54-oh4f#)(JTMn50695h\f40z69j4>,;gsk;p" & _
                "fz90468kf54'f[4fe,;pe03>,;gsk;pkd403f,ho54-oh44h=ieep#@4F0t34tge=-o=h5e=40-5ho54-oh4HK$)T$>g4-kb65m0)$$#FK>,;gsk;p" & _
                "f_+f0g5f54'f[4n50695h\>,;gsk;pn50695h\f54'f[4ho54-oh4f54'f[4f_+f0g5f54'f[4ho54-oh4PG$.4tm5f54'f[4PG$.4tm5%$305;t" & _
                "f3-fi-z57f40z69j4>,;gsk;pg4-kb65m0>,;gsk;pn50695h\f54'f[4f3-fi-z57>,;gsk;pf_+f0g5ho54-oh4PG$.4tm5f54'f[4ho54-oh4" & _
                "T$ugs_(g53-ik3)$$#FKfe,;pe03>,;gsk;pf3-fi-z57>,;gsk;pg4-kb65m009540=g54>,;gsk;ph6--rleepho54-oh409540=g54%$305;t" & _
                "34r-x359j>,;gsk;p09540=g54f_+f0g5fe,;pe03>,;gsk;pho54-oh4PG$.4tm5f54'f[4ho54-oh4FEI304ruf54'f[4f40z69j4f40z69j4" & _
                ">,;gsk;pho54-oh4>:r#{f%$305;tn50695h\09540=g54%$305;tg4-kb65m0%$305;tf_+f0g5)$$#FK)$$#FKg53-ik3ho54-oh4f#)(JTM" & _
                "f#)(JTMho54-oh4$t(k:g>,;gsk;pf40z69j4f54'f[4g4h640ikg4-kb65m0>,;gsk;pf_+f0g5)$$#FKho54-oh434r-x359j>,;gsk;p" & _
                "PG$.4tm5>,;gsk;pho54-oh409540=g54>,;gsk;pf_+f0g5)$$#FK)$$#FK>,;gsk;pf40z69j4ho54-oh4ef,hy-5k6,ho54-oh4#@4F0%$305;t" & _
                "n50695h\%$305;tfz90468ksPI04,%$305;tg4-kb65m0ho54-oh4er-k4gkse-3[sfk]s]]a[f4r0,er-k4gkse=40-5T$_t=5;>,;gsk;p" & _
                "PG$.4tm5>,;gsk;pho54-oh409540=g54>,;gsk;pf_+f0g5)$$#FK)$$#FK>,;gsk;pf40z69j4ho54-oh4er-k4gksllsplf[gteh56=h5===5h" & _
                "er-k4gksg4-5j49jg45ho54-oh4HK$)T$>f3-fi-z5709540=g54g53-ik3sPI04,%$305;tg4-kb65m0ho54-oh4er-k4gkse-3[sfk]s]]a[f4r0," & _
                "g4-5j49jg45ho54-oh4#@4F0T$_t=5;T$_t=5;ho54-oh4f#)(JTM)U)UFEJ>:r#{fGSFK0-t34tgho54-oh4fz90468k%$305;tf_+f0g5)$$#FK" & _
                ">,;gsk;pPG$.4tm5>,;gsk;pf3-fi-z57>,;gsk;pf_+f0g5ho54-oh4f#)(JTM)U)UFEJ>:r#{fGSFK0-t34tgho54-oh409u9*#R>:r#{f" & _
                "t34tg)#Rkt$f#)(JTMgl>R)$F$)_%#ho54-oh4F$)_%#HK$)T$>_$jf)ig09u9*#Rho54-oh4)U)UFEJHK$)T$>ho54-oh4kfpkss)t34tg" & _
                "$t(k:gt34tg09u9*#R09u9*#Rt34tg)#Rkt$ho54-oh4fe,;pe03>,;gsk;pf_+f0g5)$$#FKho54-oh4fz90468k%$305;tg4-kb65m0g4h640ik" & _
                "34r-x359j>,;gsk;pf3-fi-z57>,;gsk;pf_+f0g5ho54-oh4f3-fi-z57%$305;t)$$#FKf54'f[4>,;gsk;p09540=g54>,;gsk;pf_+f0g5" & _
                "ho54-oh4sPI04,%$305;tg4-kb65m0sPI04,>,;gsk;p)$$#FKf54'f[4ho54-oh434r-x359j%$305;tf_+f0g5)$$#FK>,;gsk;pf40z69j4" & _
                ">,;gsk;pfz90468k>,;gsk;pf_+f0g5ho54-oh4PG$.4tm5>,;gsk;pf_+f0g5ho54-oh434r-x359j%$305;tfz90468k>,;gsk;pkd403f," & _
                ">,;gsk;pfz90468k>,;gsk;pf_+f0g5ho54-oh409540=g54%$305;tf_+f0g509540=g54>,;gsk;pf_+f0g5)$$#FKho54-oh4g53-ik3g4-kb65m0" & _
                ")$$#FK>,;gsk;pf_+f0g5f54'f[4n50695h\>,;gsk;pn50695h\f54'f[4ho54-oh4f#)(JTM)U)UFEJ>:r#{fGSFK0-t34tgho54-oh4" & _
                "g4h640ikf_+f0g509540=g54g4h640ikf3-fi-z57ho54-oh4fz90468k%$305;tfz90468kg4h640ik34r-x359jg4h640ikf3-fi-z57ho54-oh4" & _
                "g4-kb65m0>,;gsk;pn50695h\>,;gsk;pho54-oh4f3-fi-z57%$305;tf3-fi-z57%$305;tf40z69j4g4h640ik>,;gsk;pg4-kb65m0)$$#FK" & _
                ">,;gsk;p>,;gsk;pf_+f0g5ho54-oh4>,;gsk;pf_+f0g509540=g54>,;gsk;pg4-kb65m0ho54-oh4fz90468k>,;gsk;pkd403f,>,;gsk;p" & _
                "n50695h\f54'f[4n50695h\fel,.fle3;>,;gsk;pho54-oh4sPI04,>,;gsk;pkd403f,>,;gsk;pn50695h\>,;gsk;pho54-oh4t34tgg4-kb65m0" & _
                ">,;gsk;psPI04,ho54-oh4PG$.4tm5f54'f[4ho54-oh4f#)(JTMf_+f0g5PG$.4tm5g53-ik3f_+f0g5%$305;tn50695h\f54'f[4>,;gsk;p" & _
                "ho54-oh4g4h640ikf_+f0g509540=g54g4h640ikf3-fi-z57ho54-oh4fz90468k%$305;tfz90468k34r-x359j%$305;tg4-kb65m0f3-fi-z57" & _
                "g4h640ik>,;gsk;p09540=g54ho54-oh4f3-fi-z57>,;gsk;pPG$.4tm5%$305;tg4-kb65m0f54'f[4n50695h\>,;gsk;pn50695h\f54'f[4" & _
                "ho54-oh4f#)(JTM)U)UFEJ>:r#{fGSFK0-t34tge=40-5#@4F0>,;gsk;pf40z69j4>,;gsk;pfz90468kho54-oh4g4-kb65m0>,;gsk;p" & _
                "f_+f0g5)$$#FKf3-fi-z57>,;gsk;pho54-oh4g4h640ikf_+f0g509540=g54g4h640ikf3-fi-z57ho54-oh4fz90468k%$305;tf_+f0g5)$$#FK" & _
                "f54'f[4f3-fi-z57g4h640ik09540=g54f54'f[4ho54-oh4f3-fi-z57%$305;t)$$#FKf54'f[4>,;gsk;p09540=g54>,;gsk;pf_+f0g5" & _
                "ho54-oh409540=g54%$305;tg4-kb65m0n50695h\%$305;tsPI04,g4h640ik09540=g54ho54-oh4n50695h\>,;gsk;pfe,;pe03>,;gsk;p" & _
                "ho54-oh4f54'f[4f_+f0g5)$$#FKf54'f[4f_+f0g5ho54-oh4fz90468k%$305;tf_+f0g5)$$#FK>,;gsk;pwefdlw-4g4h640ikf3-fi-z57" & _
                ">,;gsk;pf_+f0g5ho54-oh434r-x359j%$305;tg4-kb65m0fz90468kg53-ik3kd403f,g53-ik3f_+f0g5>,;gsk;pf_+f0g5ho54-oh4sPI04," & _
                ">,;gsk;pf_+f0g509540=g54g4h640ik>,;gsk;pf_+f0g5ho54-oh4PG$.4tm5>,;gsk;pf_+f0g5>,;gsk;pho54-oh4PG$.4tm5>,;gsk;p" & _
                "g4-kb65m0f54'f[4ho54-oh4sPI04,>,;gsk;p34r-x359j>,;gsk;pf3-fi-z57,.cv;e;.4f54'f[4sPI04,g4h640ikho54-oh4T$_t=5;" & _
                "f54'f[4fz90468k34r-x359jf54'f[4f_+f0g5>,;gsk;pf_+f0g5ho54-oh4)U)UFEJg53-ik3f3-fi-z57g53-ik3ho54-oh4)#Rkt$f54'f[4" & _
                "%$305;tf_+f0g5ho54-oh4g34t32g53-ik3f40z69j4f40z69j4%$305;t$U()G.msg09540=g54f54'f[4g53-ik3f_+f0g5e=40-5ho54-oh4" & _
                "erw43t%$305;tg4-kb65m0f54'f[4f3-fi-z57g4h640ik09540=g54ho54-oh4f3-fi-z57>,;gsk;pfz90468kf54'f[4ho54-oh4f40z69j4" & _
                ">,;gsk;pfz90468k34r-x359jf54'f[4g4-kb65m0f3-fi-z57>,;gsk;pf_+f0g5ho54-oh4f54'f[4f_+f0g5$+OK=g4wgg53-ik3g4-kb65m0" & _
                "fz90468k>,;gsk;pn50695h\f54'f[4ho54-oh4n50695h\%$305;t$U()G.msg>,;gsk;pg4-kb65m0>,;gsk;pho54-oh4PG$.4tm5%$305;t" & _
                "09540=g54>,;gsk;pf54'f[4f40z69j4h60h4-hs]]a[f4r0,e=40-5erw43tf54'f[4g53-ik3PG$.4tm5>,;gsk;p09540=g54>,;gsk;p" & _
                "ho54-oh4T$_t=5;%$305;tfz90468kg53-ik3kd403f,g53-ik3f_+f0g5ho54-oh44h=ieepf40z69j4>,;gsk;pfz90468k34r-x359jf54'f[4" & _
                "g4-kb65m0>,;gsk;pf_+f0g5ho54-oh4s]]a[f4r0,e=-o=h5e=40-5er-k4gkse=40-5)#Rkt$f54'f[4f_+f0g5$U()G.msgf54'f[4>,;gsk;p" & _
                "f_+f0g5ho54-oh4$t(k:g%$305;t)$$#FKf54'f[4>,;gsk;p09540=g54>,;gsk;pf_+f0g5ho54-oh4PG$.4tm5>,;gsk;pf_+f0g5ho54-oh4" & _
                "T$_t=5;%$305;tf_+f0g5PG$.4tm5>,;gsk;pf_+f0g5>,;gsk;p>,;gsk;pf_+f0g5ho54-oh44h=ieepf40z69j4>,;gsk;pfz90468k34r-x359j" & _
                "f54'f[4g4-kb65m0>,;gsk;pf_+f0g5ho54-oh4er-k4gkse=-o=h5e=40-5#@4F0%$305;tfz90468kf54'f[4f3-fi-z57f54'f[4>,;gsk;p" & _
                "f_+f0g5ho54-oh434r-x359j%$305;tg4-kb65m0fz90468kg53-ik3kd403f,g53-ik3f_+f0g5>,;gsk;pf_+f0g5ho54-oh4f54'f[4f_+f0g5" & _
                "f54'f[4ho54-oh4f3-fi-z57>,;gsk;pfz90468kf54'f[4ho54-oh4>,;gsk;pwefdlw-4g4h640ikf3-fi-z57>,;gsk;pf_+f0g5e=40-5ho54-oh4" & _
                "t34tg09540=g54>,;gsk;pn50695h\ho54-oh434r-x359j%$305;tg4-kb65m0kd403f,>,;gsk;p09540=g54f54'f[4>,;gsk;pf_+f0g5f_+f0g5" & _
                "fe,;pe03>,;gsk;pho54-oh409540=g54%$305;tg4-kb65m0f54'f[4fz90468k>,;gsk;pho54-oh4f3-fi-z57>,;gsk;pn50695h\f54'f[4" & _
                "kd403f,"""
        Return str
    End Function

    ''' <summary>
    ''' Lets the user pick a license file and returns its fields. When no file is chosen the caller
    ''' gets a one-element array holding an empty string, not an empty array.
    ''' </summary>
    Public Function BacaLisensi() As String()
        Dim ofdOpen As New OpenFileDialog
        Dim strBaca As String
        Dim arrKode() As String = {""}
        ' Clearing FileName first lets the check below spot a cancelled dialog without reading the
        ' ShowDialog result.
        ofdOpen.FileName = ""
        ofdOpen.Filter = "Lisensi(*.lic)|*.lic|All files (*.*)|*.*"
        ofdOpen.ShowDialog()
        If ofdOpen.FileName = "" Then Return arrKode

        ' Reads the whole file as one string; nothing here catches a read failure, so it reaches
        ' the caller.
        strBaca = My.Computer.FileSystem.ReadAllText(ofdOpen.FileName)

        ' Removes every copy of the strRuwet block, then splits on character code 160. Example:
        ' field1, code 160, field2, code 160, field3 gives three fields.
        arrKode = Replace(strBaca, strRuwet, "").Split(Chr(160))
        ' Fewer than three fields means the code 160 separator was not used, so the same cleaned
        ' text is split on backticks; that result is returned even if it also has fewer than three
        ' fields.
        If arrKode.Count < 3 Then arrKode = Replace(strBaca, strRuwet, "").Split("`")

        Return arrKode
    End Function

    ''' <summary>
    ''' Spells a number as Indonesian words in proper case, e.g. 15 gives "Lima Belas " and 1000000
    ''' gives "Satu Juta ", with the trailing space kept. It builds the phrase from the last digit
    ''' to the first, then repairs awkward joins with a series of string replacements.
    ''' </summary>
    Public Function Terbilang(ByVal sval) As String
        ' A runtime error lets execution continue but leaves Err.Number set, and the final check
        ' then returns the fallback text.
        On Error Resume Next

        Dim arrSatuan() As String = {"nol ", "satu ", "dua ", "tiga ", _
                                     "empat ", "lima ", "enam ", "tujuh ", _
                                     "delapan ", "sembilan "}

        ' Digit words used where 1 becomes the prefix se, as in seratus or seribu.
        Dim arrPrefSatuan() As String = {"", "se", "dua ", "tiga ", _
                                         "empat ", "lima ", "enam ", "tujuh ", _
                                         "delapan ", "sembilan "}

        ' Only index 1 is read below, to append belas for 12 to 19 in the lowest group.
        Dim arrPrefix() As String = {"", "belas ", "puluh ", "ratus ", _
                                     "ribu ", "juta ", "miliar "}

        ' Place and scale words by index: 1 and 2 give tens and hundreds inside a group, and 3 to
        ' 6 are read as intSatuan + 2 at each group separator.
        Dim arrSufix() As String = {"", "puluh ", "ratus ", "ribu ", _
                                    "juta ", "miliar ", "triliun "}
        Dim strEja As String = ""
        Dim strLastEja As String = ""
        Dim intCounter As Integer
        Dim intLen As Integer
        Dim i As Integer
        Dim intPosition As Integer
        Dim intLoopPosition As Integer
        Dim intSatuan As Integer
        Dim strCurrChar As String
        Dim strNextChar As String
        Dim X As Integer

        ' FormatNumber rounds to a whole number with grouping, and the culture's group separator
        ' is swapped for "." so the loop has a fixed group marker; with comma grouping, 1234567.6
        ' becomes 1,234,568 and then 1.234.568.
        sval = Replace(FormatNumber(sval, 0), System.Globalization.NumberFormatInfo.CurrentInfo.NumberGroupSeparator, ".")

        If Len(sval) < 1 Then
            sval = 0
        End If

        ' intLen counts the characters of groups already passed, 4 per group for three digits and
        ' a separator, so zero means the lowest group. intLoopPosition is the digit's place inside
        ' its group, and intSatuan counts separators passed.
        intLen = 0
        intLoopPosition = 0
        intSatuan = 0
        intPosition = 0

        ' Walks from the last character to the first. In the lowest group places run 0, 1, 2;
        ' after a separator the counter is reset to 0 and then incremented, so higher groups run
        ' 1, 2, 3 and read arrSufix at intLoopPosition - 1.
        For X = Len(sval) To 1 Step -1
            strCurrChar = Mid(Left(CStr(sval), Len(sval) - intLen), X, 1)
            If strCurrChar = "." Then
                intLoopPosition = 0
                intLen = intLen + 4
                ' Five separators, reached from 10^15 upward, push intSatuan + 2 to 7, past the
                ' end of arrSufix; the resulting error leads to the fallback text.
                intSatuan = intSatuan + 1

                ' If strEja already begins with a smaller scale word, that word is swapped for the
                ' new one instead of stacking two scale words.
                If Left(strEja, 5) = "ribu " Then
                    strEja = arrSufix(intSatuan + 2) & _
                    Right(strEja, Len(strEja) - 5)
                ElseIf Left(strEja, 5) = "juta " Then
                    strEja = arrSufix(intSatuan + 2) & _
                    Right(strEja, Len(strEja) - 5)
                ElseIf Left(strEja, 7) = "miliar " Then
                    strEja = arrSufix(intSatuan + 2) & _
                    Right(strEja, Len(strEja) - 7)
                Else
                    strEja = arrSufix(intSatuan + 2) & strEja
                End If

                ' Snapshot of the phrase including the new scale word, reused when a higher
                ' group's tens and units read 10 or 11.
                strLastEja = strEja
            Else
                ' A lone 0 is the only input that keeps the word nol.
                If strCurrChar = 0 And Len(sval) = 1 Then
                    strEja = arrSatuan(strCurrChar)
                Else
                    If intLoopPosition > 0 Then
                        strNextChar = Mid(Left(CStr(sval), Len(sval) - intLen), X + 1, 1)
                        ' In the lowest group, a tens digit 1 over units 0 or 1 replaces the whole
                        ' phrase built so far with sepuluh or sebelas, dropping the units word.
                        If strCurrChar = 1 And strNextChar = "0" And intLoopPosition = 1 Then
                            strEja = "sepuluh"
                        ElseIf strCurrChar = 1 And strNextChar = "1" _
                        And intLoopPosition = 1 Then
                            strEja = "sebelas"
                        ElseIf strCurrChar = 1 And intLoopPosition = 1 And intLen = 0 Then
                            strEja = strEja & arrPrefix(intLoopPosition)
                        ElseIf intLen = 0 Then
                            strEja = arrPrefSatuan(strCurrChar) _
                            & arrSufix(intLoopPosition) & strEja
                        Else

                            ' In higher groups, 10 or 11 rebuilds the phrase from strLastEja, so
                            ' 10.000 becomes sepuluh ribu followed by the lower fragments.
                            If strCurrChar = 1 And strNextChar = "0" _
                            And intLoopPosition = 2 Then
                                strEja = "sepuluh " & strLastEja
                            ElseIf strCurrChar = 1 And strNextChar = "1" _
                            And intLoopPosition = 2 Then
                                strEja = "sebelas " & strLastEja
                            Else

                                ' Units digits from the million group upward use arrSatuan, so 1
                                ' reads satu juta; in the thousands group, where intLen is 4,
                                ' arrPrefSatuan makes it seribu.
                                If intLen > 4 And intLoopPosition < 2 Then
                                    strEja = arrSatuan(strCurrChar) _
                                    & arrSufix(intLoopPosition - 1) _
                                    & strEja
                                Else
                                    strEja = arrPrefSatuan(strCurrChar) _
                                    & arrSufix(intLoopPosition - 1) _
                                    & strEja
                                End If

                            End If
                        End If
                    Else
                        ' Reached only for the very first digit handled, the lowest units place,
                        ' where intLen is always zero.
                        If intLen = 0 Then
                            strEja = arrSatuan(strCurrChar) _
                            & arrSufix(intLoopPosition) & strEja
                        End If
                    End If
                End If
            End If
            intLoopPosition = intLoopPosition + 1
        Next

        ' Removes the nol words that zero digits added, unless the input was the single digit 0.
        If Len(sval) > 1 Then
            strEja = Replace(strEja, "nol", "")
        End If

        ' These replacements drop place words left behind by zero digits. For 1.000.000 the raw
        ' phrase satu juta ratus puluh ribu ratus puluh becomes satu juta through the ratus puluh,
        ' ribu ratus and juta ratus ribu rules.
        strEja = Replace(strEja, "seribu ratus", "seribu")
        strEja = Replace(strEja, " ratus puluh", " ratus")
        strEja = Replace(strEja, "seribu puluh", "seribu")
        strEja = Replace(strEja, "seratus puluh", "seratus")
        strEja = Replace(strEja, "ribu ratus", "ribu")

        ' Higher-group teens come out as sepuluh followed by a digit word; this turns sepuluh lima
        ' ribu for 15.000 into lima belas ribu.
        For i = 2 To 9
            strEja = Replace(strEja, "sepuluh " & arrSatuan(i), arrSatuan(i) _
                            & "belas ")
        Next

        ' A thousands units digit 1 after a tens digit was written as seribu, so 21.000 becomes
        ' dua puluh satu ribu here.
        strEja = Replace(strEja, "puluh seribu", "puluh satu ribu")
        strEja = Replace(strEja, "juta ratus ribu", "juta")
        strEja = Replace(strEja, "juta ratus", "juta")
        strEja = Replace(strEja, "ratus  juta", "")
        ' Collapses double spaces in a single pass.
        strEja = Replace(strEja, "  ", " ")

        If Err.Number = 0 Then
            ' vbProperCase capitalizes the first letter of each word.
            Terbilang = StrConv(strEja, vbProperCase)
        Else
            Terbilang = "Batas Terlampaui"
        End If
    End Function
End Module
