' Declares the record structures and module-wide values that the rest of the program passes
' around, plus three functions that fill gdRecord, chRecord and laRecord from a DataRow. Each
' reader starts from a zeroed structure and calls Initialize so that fields it skips are empty
' rather than Nothing. It then copies each column, named as the field in lowercase behind a gd_,
' ch_ or la_ prefix, into its field, trimming text and converting numbers. The records are value
' types, so every assignment or return hands over a copy; only reference fields such as
' gdRecord.ListInDate stay shared between copies. Structures without an Initialize start with
' Nothing in every string field.
Imports ConvenientLib.Common.Sqls

''' <summary>
''' As a Module, every Public member here, including the nested structures, is reachable from
''' anywhere in the project without qualification, and its fields exist once for the whole process
''' rather than per instance.
''' </summary>
Public Module modComRecord
    ''' <summary>
    ''' Process-wide string that nothing in this file assigns; it holds Nothing until other code
    ''' sets it, so readers should allow for Nothing as well as an empty string.
    ''' </summary>
    Public YCODE As String
    ''' <summary>
    ''' Three more process-wide strings with the same lifetime and Nothing start value as YCODE;
    ''' every caller reads and overwrites the same values.
    ''' </summary>
    Public cSetup84 As String, cSetup85 As String, cSetup86 As String
    ''' <summary>
    ''' Single shared IRLotNoRecord. Because the structure is a value type, copying irR into a local
    ''' gives an independent copy, and changes to that local never reach irR; set fields through irR
    ''' itself or assign the whole record back.
    ''' </summary>
    Public irR As IRLotNoRecord

    ''' <summary>
    ''' Builds a gdRecord from one row whose columns carry the field names in lowercase behind a gd_
    ''' prefix, for example gd_jupymd into Jupymd. The row must have every column read here, because
    ''' the DataRow indexer throws ArgumentException for an unknown column name. Fields declared
    ''' after orderGubun, such as Orderday, Ib or PickupedCount, are never assigned, so they keep
    ''' their default values.
    ''' </summary>
    Public Function gdReadFromRs(dR As DataRow) As gdRecord
        ' Assigning Nothing to a structure variable yields its default value: zero numbers, False
        ' booleans and Nothing in every string and list field, which Initialize then partly
        ' replaces.
        Dim rec As gdRecord = Nothing
        ' Turns the string fields into empty strings, so a field this function does not read is
        ' never Nothing; it also resets ListInDate to Nothing and IndateView to False.
        rec.Initialize()
        ' Numeric keys are converted with CDbl without a null guard, so a DBNull in gd_auto or
        ' gd_jrauto throws InvalidCastException and no record is returned; only the text columns
        ' below tolerate nulls.
        rec.Auto = CDbl(dR("gd_auto"))
        rec.jrAuto = CDbl(dR("gd_jrauto"))
        ' Pattern used for every text column: concatenating with an empty string turns DBNull into
        ' an empty string, and Trim then strips surrounding spaces. A value of "  A1 " becomes
        ' "A1", and a null becomes "".
        rec.Saup = Trim(dR("gd_saup") & "")
        rec.Weibgu = Trim(dR("gd_weibgu") & "")
        rec.Chart = Trim(dR("gd_chart") & "")
        rec.Yuhyung = Trim(dR("gd_yuhyung") & "")
        rec.Jinchal = Trim(dR("gd_jinchal") & "")
        ' Dates and times such as gd_ymd and gd_time are stored as the trimmed text of the column
        ' value with no parsing or validation, so their format is whatever that value renders as.
        rec.Ymd = Trim(dR("gd_ymd") & "")
        rec.Time = Trim(dR("gd_time") & "")
        rec.Gubun = Trim(dR("gd_gubun") & "")
        rec.sebuGubun = Trim(dR("gd_sebugubun") & "")
        rec.Chk = Trim(dR("gd_chk") & "")
        rec.Jupymd = Trim(dR("gd_jupymd") & "")
        rec.jupTime = Trim(dR("gd_juptime") & "")
        rec.jupChk = Trim(dR("gd_jupchk") & "")
        rec.Cymd = Trim(dR("gd_cymd") & "")
        rec.cTime = Trim(dR("gd_ctime") & "")
        rec.Suname = Trim(dR("gd_suname") & "")
        ' The gd_jumin column is never read; Jumin is always empty in records built here, whatever
        ' the row holds, so code that needs it cannot rely on this reader.
        rec.Jumin = ""
        rec.birthDay = Trim(dR("gd_birthday") & "")
        rec.Sex = Trim(dR("gd_sex") & "")
        rec.Nai = Trim(dR("gd_nai") & "")
        rec.bsCode = Trim(dR("gd_bscode") & "")
        rec.erChk = Trim(dR("gd_erchk") & "")
        rec.spChk = Trim(dR("gd_spchk") & "")
        rec.snChk = Trim(dR("gd_snchk") & "")
        rec.teChk = Trim(dR("gd_techk") & "")
        rec.okChk = Trim(dR("gd_okchk") & "")
        rec.Chamgo = Trim(dR("gd_chamgo") & "")
        rec.jinryoChk = Trim(dR("gd_jinryochk") & "")
        rec.Username = Trim(dR("gd_username") & "")
        rec.jUsername = Trim(dR("gd_jusername") & "")
        rec.cUsername = Trim(dR("gd_cusername") & "")
        rec.Etc1 = Trim(dR("gd_etc1") & "")
        rec.Etc2 = Trim(dR("gd_etc2") & "")
        rec.Etc3 = Trim(dR("gd_etc3") & "")
        rec.Etc4 = Trim(dR("gd_etc4") & "")
        rec.Etc5 = Trim(dR("gd_etc5") & "")
        rec.Dc = Trim(dR("gd_dc") & "")
        rec.Progress = Trim(dR("gd_progress") & "")
        rec.progressRtf = Trim(dR("gd_progressrtf") & "")
        rec.inDate = Trim(dR("gd_indate") & "")
        rec.acDate = Trim(dR("gd_acdate") & "")
        rec.opDate = Trim(dR("gd_opdate") & "")
        rec.acUser = Trim(dR("gd_acuser") & "")
        rec.opUser = Trim(dR("gd_opuser") & "")
        ' The two sign flags and both certificate IDs are forced to empty here, whereas
        ' chReadFromRs and laReadFromRs read the certificate columns from the row; a gd row
        ' therefore needs no gd_accert or gd_opcert column.
        rec.acSign = ""
        rec.opSign = ""
        rec.acCert = ""
        rec.opCert = ""
        ' Etc6 to Etc10, durSend and Etc11 to Etc15 are plain trimmed text columns; the order of
        ' these assignments does not matter because each column is fetched by name.
        rec.Etc6 = Trim(dR("gd_etc6") & "")
        rec.Etc7 = Trim(dR("gd_etc7") & "")
        rec.Etc8 = Trim(dR("gd_etc8") & "")
        rec.Etc9 = Trim(dR("gd_etc9") & "")
        rec.Etc10 = Trim(dR("gd_etc10") & "")
        rec.durSend = Trim(dR("gd_dursend") & "")
        rec.Etc11 = Trim(dR("gd_etc11") & "")
        rec.Etc12 = Trim(dR("gd_etc12") & "")
        rec.Etc13 = Trim(dR("gd_etc13") & "")
        rec.Etc14 = Trim(dR("gd_etc14") & "")
        rec.Etc15 = Trim(dR("gd_etc15") & "")
        ' Joje, yakGubun and orderGubun are the last columns read; every gdRecord field declared
        ' after them keeps either the value Initialize gave it or its structure default.
        rec.Joje = Trim(dR("gd_joje") & "")
        rec.yakGubun = Trim(dR("gd_yakgubun") & "")
        rec.orderGubun = Trim(dR("gd_ordergubun") & "")
        ' The structure is returned by value, so the caller owns an independent copy and later
        ' changes to it do not affect any other record.
        Return rec
    End Function

    ''' <summary>
    ''' Builds a chRecord from ch_-prefixed columns, with the same Initialize-then-fill order as
    ''' gdReadFromRs. Identifiers are read with CDbl and counts with CInt or CLng, none of which
    ''' accept DBNull, so those columns must hold numbers in every row. Fields declared after Joje
    ''' in chRecord are not read here.
    ''' </summary>
    Public Function chReadFromRs(dR As DataRow) As chRecord
        Dim rec As chRecord = Nothing
        rec.Initialize()
        ' The four identifiers are Doubles; a null in ch_auto, ch_gdauto, ch_jrauto or ch_jyauto
        ' makes CDbl throw InvalidCastException before the rest of the row is read.
        rec.Auto = CDbl(dR("ch_auto"))
        rec.gdAuto = CDbl(dR("ch_gdauto"))
        rec.jrAuto = CDbl(dR("ch_jrauto"))
        rec.jyAuto = CDbl(dR("ch_jyauto"))
        rec.Saup = Trim(dR("ch_saup") & "")
        rec.Weibgu = Trim(dR("ch_weibgu") & "")
        rec.Chart = Trim(dR("ch_chart") & "")
        rec.Yuhyung = Trim(dR("ch_yuhyung") & "")
        rec.Jinchal = Trim(dR("ch_jinchal") & "")
        rec.Ymd = Trim(dR("ch_ymd") & "")
        rec.Gubun = Trim(dR("ch_gubun") & "")
        rec.SebuGubun = Trim(dR("ch_sebugubun") & "")
        rec.JupYmd = Trim(dR("ch_jupymd") & "")
        ' CInt rounds a fractional value to the nearest even integer, so a stored 2.5 becomes 2
        ' and 3.5 becomes 4; a value outside the Integer range throws OverflowException.
        rec.Dup1 = CInt(dR("ch_dup1"))
        rec.Dup = CInt(dR("ch_dup"))
        rec.ysCode = Trim(dR("ch_yscode") & "")
        rec.Chk = Trim(dR("ch_chk") & "")
        rec.Myung = Trim(dR("ch_myung") & "")
        ' Ilto keeps fractions as a Double, while Chongto and Haesu are rounded to integers, so a
        ' value of 1.5 in ch_ilto survives but 4.5 in ch_chongto is stored as 4.
        rec.Ilto = CDbl(dR("ch_ilto"))
        rec.Chongto = CInt(dR("ch_chongto"))
        rec.Haesu = CInt(dR("ch_haesu"))
        rec.Gumymd = Trim(dR("ch_gumymd") & "")
        rec.subCode = Trim(dR("ch_subcode") & "")
        rec.subMyung = Trim(dR("ch_submyung") & "")
        rec.sutakChk = Trim(dR("ch_sutakchk") & "")
        rec.Jungsang = Trim(dR("ch_jungsang") & "")
        rec.Values = Trim(dR("ch_values") & "")
        rec.mCodeGubun = Trim(dR("ch_mcodegubun") & "")
        rec.SaveChk = Trim(dR("ch_savechk") & "")
        rec.Yongbup = Trim(dR("ch_yongbup") & "")
        rec.Chamgo = Trim(dR("ch_chamgo") & "")
        rec.Username = Trim(dR("ch_username") & "")
        rec.DC = Trim(dR("ch_dc") & "")
        rec.orderDay = Trim(dR("ch_orderday") & "")
        ' orderChongto is the only Long in the record, so CLng accepts values beyond the Integer
        ' range that CInt would reject; fractions round the same way as with CInt.
        rec.orderChongto = CLng(dR("ch_orderchongto"))
        ' oIlto, oHaesu and oChongto use the same types and conversions as Ilto, Haesu and
        ' Chongto: oIlto keeps fractions, and the other two are rounded and throw on null.
        rec.oIlto = CDbl(dR("ch_oilto"))
        rec.oHaesu = CInt(dR("ch_ohaesu"))
        rec.oChongto = CInt(dR("ch_ochongto"))
        rec.oYongbup = Trim(dR("ch_oyongbup") & "")
        rec.oSutak = Trim(dR("ch_osutak") & "")
        rec.Progress = Trim(dR("ch_progress") & "")
        rec.ProgressRtf = Trim(dR("ch_progressrtf") & "")
        rec.inDate = Trim(dR("ch_indate") & "")
        rec.acDate = Trim(dR("ch_acdate") & "")
        rec.opDate = Trim(dR("ch_opdate") & "")
        rec.acUser = Trim(dR("ch_acuser") & "")
        rec.opUser = Trim(dR("ch_opuser") & "")
        ' Blanking acSign and opSign here replaces the "0" that chRecord.Initialize puts in them,
        ' while acCert and opCert come from the row.
        rec.acSign = ""
        rec.opSign = ""
        rec.acCert = Trim(dR("ch_accert") & "")
        rec.opCert = Trim(dR("ch_opcert") & "")
        rec.Etc1 = Trim(dR("ch_etc1") & "")
        rec.Etc2 = Trim(dR("ch_etc2") & "")
        rec.Etc3 = Trim(dR("ch_etc3") & "")
        rec.Etc4 = Trim(dR("ch_etc4") & "")
        rec.Etc5 = Trim(dR("ch_etc5") & "")
        rec.Etc6 = Trim(dR("ch_etc6") & "")
        rec.Etc7 = Trim(dR("ch_etc7") & "")
        rec.Etc8 = Trim(dR("ch_etc8") & "")
        rec.Etc9 = Trim(dR("ch_etc9") & "")
        rec.Etc10 = Trim(dR("ch_etc10") & "")
        rec.orderNumber = Trim(dR("ch_ordernumber") & "")
        rec.durNumber = Trim(dR("ch_durnumber") & "")
        rec.psyMedi = Trim(dR("ch_psymedi") & "")
        rec.durSend = Trim(dR("ch_dursend") & "")
        ' Etc11 to Etc15 are the last numbered extras read; chRecord also declares Etc16 to Etc20,
        ' which this reader leaves untouched.
        rec.Etc11 = Trim(dR("ch_etc11") & "")
        rec.Etc12 = Trim(dR("ch_etc12") & "")
        rec.Etc13 = Trim(dR("ch_etc13") & "")
        rec.Etc14 = Trim(dR("ch_etc14") & "")
        rec.Etc15 = Trim(dR("ch_etc15") & "")
        rec.addOrder = Trim(dR("ch_addorder") & "")
        rec.hCode = Trim(dR("ch_hcode") & "")
        ' Outage is trimmed before conversion, so "  2 " gives 2.0, but a null column becomes an
        ' empty string and CDbl("") throws InvalidCastException, so ch_outage must hold a number
        ' in every row.
        rec.Outage = CDbl(Trim(dR("ch_outage") & ""))
        rec.Joje = Trim(dR("ch_joje") & "")
        Return rec
    End Function

    ''' <summary>
    ''' Builds a laRecord from la_-prefixed columns, again calling Initialize first and reading text
    ''' with the concatenate-and-trim pattern. Seven columns are numeric: the four Double
    ''' identifiers and the Integer fields Dup, equipNo and equipLink, and each of them throws on
    ''' DBNull.
    ''' </summary>
    Public Function laReadFromRs(dR As DataRow) As laRecord
        Dim rec As laRecord = Nothing
        rec.Initialize()
        ' la_auto, la_gdauto, la_chauto and la_jyauto are read as Doubles, the same type used for
        ' the identifier fields of gdRecord and chRecord.
        rec.Auto = CDbl(dR("la_auto"))
        rec.gdAuto = CDbl(dR("la_gdauto"))
        rec.chAuto = CDbl(dR("la_chauto"))
        rec.jyAuto = CDbl(dR("la_jyauto"))
        rec.Key = Trim(dR("la_key") & "")
        rec.Dup = CInt(dR("la_dup"))
        rec.barNo = Trim(dR("la_barno") & "")
        rec.ysCode = Trim(dR("la_yscode") & "")
        rec.subCode = Trim(dR("la_subcode") & "")
        rec.subMyung = Trim(dR("la_submyung") & "")
        rec.Chk = Trim(dR("la_chk") & "")
        rec.Beginymd = Trim(dR("la_beginymd") & "")
        rec.Finishymd = Trim(dR("la_finishymd") & "")
        rec.Values = Trim(dR("la_values") & "")
        rec.Jungsang = Trim(dR("la_jungsang") & "")
        rec.Chamgo = Trim(dR("la_chamgo") & "")
        rec.abNormal = Trim(dR("la_abnormal") & "")
        rec.Danwi = Trim(dR("la_danwi") & "")
        ' equipNo and equipLink go through CInt, so they must be present and numeric, with
        ' fractions rounded to even; equipComputer between them is free text and may be null.
        rec.equipNo = CInt(dR("la_equipno"))
        rec.equipComputer = Trim(dR("la_equipcomputer") & "")
        rec.equipLink = CInt(dR("la_equiplink"))
        rec.midCode = Trim(dR("la_midcode") & "")
        rec.sampleType = Trim(dR("la_sampletype") & "")
        rec.Labs = Trim(dR("la_labs") & "")
        rec.linkNo = Trim(dR("la_linkno") & "")
        rec.barType = Trim(dR("la_bartype") & "")
        rec.Username = Trim(dR("la_username") & "")
        rec.Etc1 = Trim(dR("la_etc1") & "")
        rec.Etc2 = Trim(dR("la_etc2") & "")
        rec.Etc3 = Trim(dR("la_etc3") & "")
        rec.Etc4 = Trim(dR("la_etc4") & "")
        rec.Etc5 = Trim(dR("la_etc5") & "")
        rec.Dc = Trim(dR("la_dc") & "")
        rec.inDate = Trim(dR("la_indate") & "")
        rec.acDate = Trim(dR("la_acdate") & "")
        rec.opDate = Trim(dR("la_opdate") & "")
        rec.acUser = Trim(dR("la_acuser") & "")
        rec.opUser = Trim(dR("la_opuser") & "")
        ' Both sign flags are always blank in records built here, while the certificate IDs are
        ' read from la_accert and la_opcert.
        rec.acSign = ""
        rec.opSign = ""
        rec.acCert = Trim(dR("la_accert") & "")
        rec.opCert = Trim(dR("la_opcert") & "")
        rec.Etc6 = Trim(dR("la_etc6") & "")
        rec.Etc7 = Trim(dR("la_etc7") & "")
        rec.Etc8 = Trim(dR("la_etc8") & "")
        rec.Etc9 = Trim(dR("la_etc9") & "")
        rec.Etc10 = Trim(dR("la_etc10") & "")
        ' laRecord has no Etc11 or later, so Etc10 is the last column the row must provide.
        Return rec
    End Function

    ''' <summary>
    ''' Flat record in which every field is a string, including number-like ones such as Haesu, Ilto
    ''' or MaxIlto, so callers convert them and must handle the empty string that Initialize leaves.
    ''' No function in this file fills it from a row.
    ''' </summary>
    Public Structure YsRecord
        Public Code As String           '--- 코드
        Public hmCode As String         '--- 항목코드 들어갈 빈자리
        Public Yakgu As String          '--- 약구분
        Public Sutakgu As String        '--- 수탁구분
        Public Yoyangno As String       '--- 요양번호
        Public Bunryu As String         '--- 분류번호
        Public Danwi As String          '--- 단위
        public DCode As String          '--- 묶음처방 
        ''' <summary>
        ''' Haesu, Ilto and Chongto are strings here, although chRecord declares fields with these
        ''' names as Integer and Double; converting an empty value with CInt or CDbl throws
        ''' InvalidCastException.
        ''' </summary>
        Public Haesu As String          '--- 회수
        Public Ilto As String           '--- 일투
        Public Chongto As String        '--- 총투
        Public buCode As String         '--- 부 코드 
        Public skCode As String         '--- 세 코드
        Public Jungji As String         '--- 정지
        Public Yewe As String           '--- 약외
        Public gmCode As String         '--- Generic Code
        Public Amp As String            '--- Amp. 구분
        Public DayCheck As String       '--- 일투 수정불허 체크
        Public HaesuCheck As String     '--- 횟수 수정 체크
        Public Yongbup As String        '--- 용법 사용체크
        Public Jobang As String         '--- 조분 사용체크
        Public Chamgo As String         '--- 참고 사용체크
        Public Sungbun As String        '--- 성분 
        ''' <summary>
        ''' Minwg, Maxwg and Addwg, like MinIlto, AddIlto and MaxIlto further down, are strings,
        ''' whereas hysRecord declares MaxIlto as a Double; comparing two of them as text orders "9"
        ''' after "10".
        ''' </summary>
        Public Minwg As String          '--- 처방시 추가 가능한 수치의 최소값
        Public Maxwg As String          '--- 처방시 추가 가능한 수치의 최대값
        Public Addwg As String          '--- 처방시 추가되는 수치
        Public MinIlto As String        '--- 일투 최소값
        Public AddIlto As String        '--- 일투 증가값
        Public WeChk As String          '--- 수치변환 없음 체크
        Public Jinchal As String        '--- 약제장 보고 진찰
        Public MaxIlto As String        '--- 일투 최대값
        Public Etc1 As String           '--- 비고 1
        Public Etc2 As String           '--- 비고 2
        Public Etc3 As String           '--- 비고 3
        Public Etc4 As String           '--- 비고 4
        Public Etc5 As String           '--- 비고 5
        Public Etc6 As String           '--- 비고 6
        Public Etc7 As String           '--- 비고 7
        Public Etc8 As String           '--- 비고 8
        Public Etc9 As String           '--- 비고 9
        Public Etc10 As String          '--- 비고 10
        Public Etc11 As String          '--- 비고 11
        Public Etc12 As String          '--- 비고 12
        Public Etc13 As String          '--- 비고 13
        Public Etc14 As String          '--- 비고 14
        Public Etc15 As String          '--- 비고 15
        Public AcctDept As String       '--- 회계 부서 코드
        Public AcctMyung As String      '--- 회계 부서 명              
        Public ProductCode As String    '--- 제품 코드
        Public Special As String        '--- 특수 약품
        Public notBatch As String       '--- 집계 제외
        Public Day As String            '--- 요일
        Public UserName As String       '--- 주치의 
        Public Spcode As String         '--- 분류번호(HIS 전송시 사용)           '소화기관용약*내호리제등(40*20*30***10)
        Public Hchk As String           '--- 보험코드 사용체크
        Public Notldrg As String        '--- 종합 선별사용 Check
        Public Bigup As String          '--- 급여코드
        Public Bohoon As String         '--- 급여코드(의료법)
        Public Notjumsu As String       '--- 집계제외
        ''' <summary>
        ''' Childilto1 to Childilto4 are strings, whereas hysRecord holds childIlto1 to childIlto4
        ''' as Doubles that start at 0.
        ''' </summary>
        Public Childilto1 As String     '--- 일투 1
        Public Childilto2 As String     '--- 일투 2
        Public Childilto3 As String     '--- 일투 3
        Public Childilto4 As String     '--- 일투 4
        Public Subchk As String         '--- 부 처방
        Public Basis As String          '--- 세분류
        ''' <summary>
        ''' Sets every field to an empty string, so a fresh record never exposes Nothing; call it
        ''' after creating a record with Nothing or New, because neither does this on its own.
        ''' </summary>
        Public Sub Initialize()
            Code = ""
            hmCode = ""
            Yakgu = ""
            Sutakgu = ""
            Yoyangno = ""
            Bunryu = ""
            Danwi = ""
            DCode = ""
            Haesu = ""
            Ilto = ""
            Chongto = ""
            buCode = ""
            skCode = ""
            Jungji = ""
            Yewe = ""
            gmCode = ""
            Amp = ""
            DayCheck = ""
            HaesuCheck = ""
            Yongbup = ""
            Jobang = ""
            Chamgo = ""
            Sungbun = ""
            Minwg = ""
            Maxwg = ""
            Addwg = ""
            MinIlto = ""
            AddIlto = ""
            WeChk = ""
            Jinchal = ""
            MaxIlto = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Etc6 = ""
            Etc7 = ""
            Etc8 = ""
            Etc9 = ""
            Etc10 = ""
            Etc11 = ""
            Etc12 = ""
            Etc13 = ""
            Etc14 = ""
            Etc15 = ""
            AcctDept = ""
            AcctMyung = ""
            ProductCode = ""
            Special = ""
            notBatch = ""
            Day = ""
            UserName = ""
            Spcode = ""
            Hchk = ""
            Notldrg = ""
            Bigup = ""
            Bohoon = ""
            Notjumsu = ""
            Childilto1 = ""
            Childilto2 = ""
            Childilto3 = ""
            Childilto4 = ""
            Subchk = ""
            Basis = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Every field except Wonrow is a string, so arithmetic on BoDanga, jbDanga or ilDanga needs
    ''' conversion first, unlike hjkRecord, where fields with these names are Doubles.
    ''' </summary>
    Public Structure JkRecord
        Public Code As String           '--- 코드'
        Public yCode As String          '--- 약제코드(Fix)'
        Public Myung As String          '--- 명칭'
        Public CMyung As String         '--- 제일 줄인 명칭'
        Public boGu As String           '--- 보험구분  '
        Public BoGasan As String        '--- 보험가산  '
        Public jbGu As String           '--- 조제료구분'
        Public JbGasan As String        '--- 조제료가산'
        Public sjGu As String           '--- 산정지구 '
        Public SjGasan As String        '--- 산정지구가산액'
        Public BoDanga As String        '--- 일반 환자 단가'
        Public jbDanga As String        '--- 조제료'
        Public ilDanga As String        '--- 약가'
        Public Tejang As String         '--- 특정
        Public Dur As String            '--- DUR정보'
        Public Nai As String            '--- 나이 정보'
        Public NaiGu As String          '--- 나이단위'
        Public Daeche As String         '--- 대체'
        ''' <summary>
        ''' Wonrow is the only non-string field of JkRecord, which is why Initialize sets it to 0
        ''' rather than to an empty string.
        ''' </summary>
        Public Wonrow As Integer         '--- 원자료'
        Public BoKDanga As String       '--- 일반 의료 급여(1종)'
        Public Gasan As String          '--- 가산 구분'
        Public Gamsan As String         '--- 감산 구분'
        Public GhCheck As String        '--- 상50/100 Check'
        Public Smcheck As String        '--- 수면(50%인경우)'
        Public NaiCheck As String       '--- 내시경(50%인경우)'
        Public NoinCheck As String      '--- 비네이티브 Check'
        Public Xraycheck As String      '--- X-Ray 50%'
        Public MaCheck As String        '--- MRI,CT check (50%인경우)'
        Public yCodeCheck As String     '--- 약제코드 체크 여부'
        Public Extend As String         '--- 연장 수가'
        Public Sung As String           '--- 성별구분'
        Public Emer As String           '--- 응급구분'
        Public Ymd As String            '--- 수가적용일'
        Public KorMyung As String       '--- 한글 명칭'
        Public EngMyung As String       '--- 영문 명칭'
        Public Age As String            '--- 연령
        Public AgeDanwi As String       '--- 연령 단위 정보 코드값
        Public AddPct As String         '--- 가산비율
        Public MinusPct As String       '--- 감산비율
        Public Etc1 As String           '--- 비고 1
        Public Etc2 As String           '--- 비고 2
        Public Etc3 As String           '--- 비고 3
        Public Etc4 As String           '--- 비고 4
        Public Etc5 As String           '--- 비고 5
        Public Etc6 As String           '--- 비고 6
        Public Etc7 As String           '--- 비고 7
        Public Etc8 As String           '--- 비고 8
        Public Etc9 As String           '--- 비고 9
        Public Etc10 As String          '--- 비고 10
        Public UserName As String       '--- 주치의
        Public Multiple As String       '--- 수치변환
        Public Bosdanga As String       '--- 급여단가
        Public Jbkdanga As String       '--- 조제료단가
        Public Jbsdanga As String       '--- 조제료단가
        ''' <summary>
        ''' Resets every field, though not in declaration order: Etc7 to Etc10 are cleared last,
        ''' after Jbsdanga. Each assignment is independent, so their order has no effect.
        ''' </summary>
        Public Sub Initialize()
            Code = ""
            yCode = ""
            Myung = ""
            CMyung = ""
            boGu = ""
            BoGasan = ""
            jbGu = ""
            JbGasan = ""
            sjGu = ""
            SjGasan = ""
            BoDanga = ""
            jbDanga = ""
            ilDanga = ""
            Tejang = ""
            Dur = ""
            Nai = ""
            NaiGu = ""
            Daeche = ""
            Wonrow = 0
            BoKDanga = ""
            Gasan = ""
            Gamsan = ""
            GhCheck = ""
            Smcheck = ""
            NaiCheck = ""
            NoinCheck = ""
            Xraycheck = ""
            MaCheck = ""
            yCodeCheck = ""
            Extend = ""
            Sung = ""
            Emer = ""
            Ymd = ""
            KorMyung = ""
            EngMyung = ""
            Age = ""
            AgeDanwi = ""
            AddPct = ""
            MinusPct = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Etc6 = ""
            UserName = ""
            Multiple = ""
            Bosdanga = ""
            Jbkdanga = ""
            Jbsdanga = ""
            Etc7 = ""
            Etc8 = ""
            Etc9 = ""
            Etc10 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Every field here is a string, and Initialize clears each one, including the three group
    ''' codes and their name fields.
    ''' </summary>
    Public Structure mcRecord
        Public Code As String               '--- 코드
        Public Jinchal As String            '--- 약제장 허용 진찰
        Public HmCode As String             '--- 항목코드 들어갈 빈자리
        Public Jungji As String             '--- 정지
        Public Myung As String              '--- 명칭
        Public UserName As String           '--- 주치의
        Public Chk As String                '--- 체크
        Public Bu As String                 '--- 부
        Public grpCheck As String           '--- 진료과에 처방내역 반영
        Public Lgroup As String             '--- 대분류
        Public Mgroup As String             '--- 중분류
        Public Sgroup As String             '--- 소분류
        Public LgroupName As String         '--- 대분류 명칭
        Public MgroupName As String         '--- 중분류 명칭
        Public SgroupName As String         '--- 소분류 명칭
        Public Etc1 As String               '--- 비고 1
        Public Etc2 As String               '--- 비고 2
        Public Etc3 As String               '--- 비고 3
        Public Etc4 As String               '--- 비고 4
        Public Etc5 As String               '--- 비고 5
        Public Etc6 As String               '--- 비고 6
        Public Etc7 As String               '--- 비고 7
        Public Etc8 As String               '--- 비고 8
        Public Etc9 As String               '--- 비고 9
        Public Etc10 As String              '--- 비고 10
        Public Chejil As String             '--- 체질
        Public Bigo As String               '--- 비고
        Public Sub Initialize()
            Code = ""
            Jinchal = ""
            HmCode = ""
            Jungji = ""
            Myung = ""
            UserName = ""
            Chk = ""
            Bu = ""
            grpCheck = ""
            Lgroup = ""
            Mgroup = ""
            Sgroup = ""
            LgroupName = ""
            MgroupName = ""
            SgroupName = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Etc6 = ""
            Etc7 = ""
            Etc8 = ""
            Etc9 = ""
            Etc10 = ""
            Chejil = ""
            Bigo = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Its Initialize sets Dup to "0" rather than an empty string, so a fresh record's Dup passes
    ''' through CInt cleanly, whereas CInt("") would throw.
    ''' </summary>
    Public Structure mccRecord
        Public mcCode As String         '--- 코드
        Public Gubun As String          '--- 구분
        Public Dup As String            '--- 중복
        Public Myung As String          '--- 진료과 처방 화면 표시 명
        Public Sub Initialize()
            mcCode = ""
            Gubun = ""
            Dup = "0"
            Myung = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Dup is an Integer reset to 0; every other field is a string reset to empty by Initialize.
    ''' </summary>
    Public Structure mceRecord
        Public Code As String           '--- 코드
        Public Index As String          '--- 처방순
        Public ysCode As String         '--- 원내코드
        Public Yewe As String           '--- 예외구분
        Public UserName As String       '--- 주치의
        Public Gupyeo As String         '--- 급여구분
        Public ilto As String           '--- 일투
        Public chongto As String        '--- 투여량
        Public Haesu As String          '--- 횟수
        Public Yongbup As String        '--- 용법
        Public Chamgo As String         '--- 참고
        Public Etc1 As String           '--- 비고 1
        Public Etc2 As String           '--- 비고 2
        Public Etc3 As String           '--- 비고 3
        Public Etc4 As String           '--- 비고 4
        Public Etc5 As String           '--- 비고 5
        Public Etc6 As String           '--- 비고 6
        ''' <summary>
        ''' Dup is an Integer here while mccRecord.Dup is a string; copying between them relies on
        ''' implicit conversion, and a non-numeric string then throws InvalidCastException.
        ''' </summary>
        Public Dup As Integer           '--- 중복
        Public Secode As String         '--- 처방순 중심 처방 코드
        Public Basis As String          '--- Basis Code
        Public Chim As String           '--- 자식 부모
        Public Hyul1 As String          '--- 혈액 override
        Public Hyul2 As String          '--- 혈액 override
        Public Hyul3 As String          '--- 혈액 override
        Public Sub Initialize()
            Code = ""
            Index = ""
            ysCode = ""
            Yewe = ""
            UserName = ""
            Gupyeo = ""
            ilto = ""
            chongto = ""
            Haesu = ""
            Yongbup = ""
            Chamgo = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Etc6 = ""
            Dup = 0
            Secode = ""
            Basis = ""
            Chim = ""
            Hyul1 = ""
            Hyul2 = ""
            Hyul3 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Carries the columns read by gdReadFromRs, plus fields from IndateView onward that this file
    ''' never fills from data. As a structure it is copied on assignment, but ListInDate is a List
    ''' reference, so all copies of one record share the same list object.
    ''' </summary>
    Public Structure gdRecord
        ''' <summary>
        ''' Auto and jrAuto are Doubles read with CDbl, so their source columns must never be null.
        ''' </summary>
        Public Auto As Double                   '--- 자동 증가 번호
        Public jrAuto As Double                 '--- 환자 자동 증가 번호                          jyAuto -> jrAuto로 변경
        Public Saup As String                   '--- 사업자 번호
        Public Weibgu As String                 '--- 의료보험 구분
        Public Chart As String                  '--- 차트 번호
        Public Yuhyung As String                '--- 유형번호
        Public Jinchal As String                '--- 진찰코드
        Public Ymd As String                    '--- 내원 날짜                                    Omy -> Ymd로 변경 
        Public Time As String                   '--- 내원 시간
        Public Gubun As String                  '--- 내원 구분
        Public sebuGubun As String              '--- 외래 세부 구분                               세부구분 -> sebuGubun 으로 변경
        Public Chk As String                    '--- 확인 체크
        Public Jupymd As String                 '--- 접수 날짜
        Public jupTime As String                '--- 접수 시간                                   Jtime -> jupTime으로 변경
        Public jupChk As String                 '--- 접수 Check (환자 device 상에서 사용)        Jchk -> jupChk로 변경
        Public Cymd As String                   '--- Close 날짜
        Public cTime As String                  '--- Close 시간
        Public Suname As String                 '--- 이름
        Public Jumin As String                  '--- 주민등록번호
        Public birthDay As String               '--- 생년월일
        Public Sex As String                    '--- 성별
        Public Nai As String                    '--- 나이
        Public bsCode As String                 '--- 진료 가능코드
        Public erChk As String                  '--- 응급 체크
        Public spChk As String                  '--- 특진 체크
        Public snChk As String                  '--- 선천성 체크
        Public teChk As String                  '--- 태해 체크
        Public okChk As String                  '--- 완료 체크
        Public Chamgo As String                 '--- 참고
        Public jinryoChk As String              '--- 진료 check
        Public Username As String               '--- user name
        Public jUsername As String              '--- 접수 user name
        Public cUsername As String              '--- close user name
        Public Etc1 As String                   '--- 기타 1
        Public Etc2 As String                   '--- 기타 2                                      (B/T 확인자)
        Public Etc3 As String                   '--- 기타 3
        Public Etc4 As String                   '--- 기타 4
        Public Etc5 As String                   '--- 기타 5                                      (검체 상태)
        Public Dc As String                     '--- Doctor code
        Public Progress As String               '--- Progress
        Public progressRtf As String            '--- Progress
        Public inDate As String              '--- Progress
        Public acDate As String                 '--- Acknowledge datetime
        Public opDate As String                 '--- Open datetime
        Public acUser As String                 '--- Acknowledge user
        Public opUser As String                 '--- Open user
        Public acSign As String                 '--- Acknowledge sign flag
        Public opSign As String                 '--- Open sign flag
        Public acCert As String                 '--- Acknowledgement ceritificate ID
        Public opCert As String                 '--- Open ceritificate ID
        Public Etc6 As String                   '--- 기타 6
        Public Etc7 As String                   '--- 기타 7DC  진행사항     RTF       
        Public Etc8 As String                   '--- 기타 8
        Public Etc9 As String                   '--- 기타 9
        Public Etc10 As String                  '--- 기타 10
        Public durSend As String                '--- DUR 전송 Flag 
        Public Etc11 As String                  '--- 기타 11
        Public Etc12 As String                  '--- 기타 12
        Public Etc13 As String                  '--- 기타 13
        Public Etc14 As String                  '--- 기타 14
        Public Etc15 As String                  '--- 기타 15
        Public Joje As String
        Public yakGubun As String
        Public orderGubun As String
        ''' <summary>
        ''' Initialize resets IndateView to False and ListInDate to Nothing; code that adds to
        ''' ListInDate must create the list first, and every copy of the record then points to that
        ''' same list.
        ''' </summary>
        Public IndateView As Boolean
        Public ListInDate As List(Of String)
        ''' <summary>
        ''' chMinYmd through Orderday are neither read by gdReadFromRs nor reset by Initialize, so
        ''' on a record built there they stay Nothing until other code sets them.
        ''' </summary>
        Public chMinYmd As String
        Public chMaxYmd As String
        Public chChk As String
        Public chJGubun As String
        Public jyAutoGroupText As String
        Public Orderday As String

        ''' <summary>
        ''' Ib and Te default to False and are not touched by Initialize, so calling Initialize on
        ''' an existing record keeps whatever they held.
        ''' </summary>
        Public Ib As Boolean
        Public Te As Boolean

        ''' <summary>
        ''' Both counters default to 0 and likewise keep their values through a call to Initialize.
        ''' </summary>
        Public NotPickupedCount As Integer
        Public PickupedCount As Integer

        ''' <summary>
        ''' Private array reachable only from code inside gdRecord; Initialize does not reset it.
        ''' </summary>
        Private dataRows As DataRow()

        ''' <summary>
        ''' Splits Orderday on commas each time the property is read and returns a new List, so
        ''' changes to the result never alter Orderday itself.
        ''' </summary>
        Public ReadOnly Property OrderDays As List(Of String)
            Get
                ' Orderday is Nothing on a record built by gdReadFromRs, and Split cannot be
                ' called on Nothing, so that case returns an empty list instead.
                If Orderday Is Nothing Then
                    Return New List(Of String)()
                Else
                    ' FindAll drops the empty strings that Split yields for adjacent or trailing
                    ' commas, but spaces are kept: "1,,3," gives ["1","3"], "1, 3" gives ["1","
                    ' 3"], and ",," gives an empty list.
                    Return Orderday.Split(","c).ToList().FindAll(Function(x) Not String.IsNullOrEmpty(x))
                End If
            End Get
        End Property

        ''' <summary>
        ''' Creates a record with New gdRecord() and passes it the reader through
        ''' SetFieldsFromStruct; Initialize is not called, so any string field that call leaves
        ''' unset stays Nothing rather than empty, unlike records from gdReadFromRs.
        ''' </summary>
        Public Shared Function CreateStructByDataReader(dr As IDataReader) As gdRecord
            Dim record As gdRecord = New gdRecord()
            record.SetFieldsFromStruct(dr)

            Return record
        End Function

        ''' <summary>
        ''' Clears the fields that gdReadFromRs fills, plus IndateView and ListInDate; chMinYmd,
        ''' chMaxYmd, chChk, chJGubun, jyAutoGroupText, Orderday, Ib, Te, both counts and dataRows
        ''' keep their values.
        ''' </summary>
        Public Sub Initialize()
            Auto = 0
            jrAuto = 0
            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Ymd = ""
            Time = ""
            Gubun = ""
            sebuGubun = ""
            Chk = ""
            Jupymd = ""
            jupTime = ""
            jupChk = ""
            Cymd = ""
            cTime = ""
            Suname = ""
            Jumin = ""
            birthDay = ""
            Sex = ""
            Nai = ""
            bsCode = ""
            erChk = ""
            spChk = ""
            snChk = ""
            teChk = ""
            okChk = ""
            Chamgo = ""
            jinryoChk = ""
            Username = ""
            jUsername = ""
            cUsername = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Dc = ""
            Progress = ""
            progressRtf = ""
            inDate = ""
            acDate = ""
            opDate = ""
            acUser = ""
            opUser = ""
            acSign = ""
            opSign = ""
            acCert = ""
            opCert = ""
            Etc6 = ""
            Etc7 = ""
            Etc8 = ""
            Etc9 = ""
            Etc10 = ""
            durSend = ""
            Etc11 = ""
            Etc12 = ""
            Etc13 = ""
            Etc14 = ""
            Etc15 = ""
            Joje = ""
            yakGubun = ""
            orderGubun = ""
            IndateView = False
            ' Setting ListInDate to Nothing only detaches this copy; another copy of the record
            ' that shares the list still holds it.
            ListInDate = Nothing
        End Sub
    End Structure

    ''' <summary>
    ''' Mixes Double identifiers, Integer and Long counts, and strings. Its Initialize resets most
    ''' fields but not Etc16 to Etc20, pojang, buBCode, buChk, buUser or buDate, which therefore
    ''' stay Nothing on a fresh record and on every record from chReadFromRs.
    ''' </summary>
    Public Structure chRecord                   '--- CHART 의 구조체
        Public Auto As Double                   '--- 자동 증가 번호'-
        Public gdAuto As Double                 '--- 접수 자동 증가 번호'
        Public jrAuto As Double                 '--- 환자 자동 증가 번호                          jyAuto -> jrAuto로 변경 
        Public jyAuto As Double                 '--- 교수 자동 증가 번호'
        Public Saup As String                   '--- 사업자 번호'
        Public Weibgu As String                 '--- 의료보험 구분'
        Public Chart As String                  '--- 차트 번호'
        Public Yuhyung As String                '--- 유형번호'
        Public Jinchal As String                '--- 진찰코드'
        Public Ymd As String                    '--- 내원 날짜'                                  Omy -> Ymd로 변경
        Public Gubun As String                  '--- 내원 구분'
        Public SebuGubun As String              '--- 외래 세부 구분                              세부구분 -> sebuGubun 으로 변경
        Public JupYmd As String                 '--- Malfunction Code'
        Public Dup1 As Integer                  '--- 중복 (ar_dup 참조 코드)'
        Public Dup As Integer                   '--- 중복 (ar_dup 참조 코드)'
        Public ysCode As String                 '--- 원내 코드'
        Public Chk As String                    '--- 체크내용 (부분환불금액 Field로 사용 2001-03-07)'
        Public Myung As String                  '--- 명칭'
        Public Ilto As Double                   '--- 일투
        Public Chongto As Integer               '--- 총투 
        Public Haesu As Integer                 '--- 회수 '
        Public Gumymd As String                 '--- 금식 날짜 '
        Public subCode As String                '--- subCode'
        Public subMyung As String               '--- subMyung'
        Public sutakChk As String               '--- 위탁 Check'
        Public Jungsang As String               '--- 정상단위'
        Public Values As String                 '--- 수치'
        Public mCodeGubun As String             '--- MainCode')Gubun
        Public SaveChk As String                '--- 저장 Check'
        Public Yongbup As String                '--- 용법 (2012-07-10)
        Public Chamgo As String                 '--- 참고 (2011-07-10)
        Public Username As String               '--- Username     (2012-07-03) 20120703 추가
        Public DC As String                     '--- Doctor Code    (2012-04-03) 20120403 추가
        Public orderDay As String               '--- 일수
        ''' <summary>
        ''' orderChongto is a Long, while Chongto and oChongto are Integers; assigning it to either
        ''' narrows the value and throws OverflowException above Integer.MaxValue.
        ''' </summary>
        Public orderChongto As Long             '--- 총투
        Public oIlto As Double                  '--- 일투  
        Public oHaesu As Integer                '--- 횟수 
        Public oChongto As Integer              '--- 총투 
        Public oYongbup As String               '--- 용법 
        Public oSutak As String                 '--- 참고     
        Public Progress As String               '--- 의무대기 Check'5marks
        Public ProgressRtf As String            '--- 의무대기 Check'5marks
        Public inDate As String              '--- 의무대기 Check'5marks
        Public acDate As String                 '--- Acknowledge datetime 
        Public opDate As String                 '--- Open datetime
        Public acUser As String                 '--- Acknowledge user id
        Public opUser As String                 '--- Open user id
        Public acSign As String                 '--- Acknowledge 확인 표시
        Public opSign As String                 '--- Open 확인 표시
        Public acCert As String                 '--- Acknowledgement ceritificate ID
        Public opCert As String                 '--- Open ceritificate ID
        Public Etc1 As String                   '--- 기타 1 (20C script Check Code),
        Public Etc2 As String                   '--- 기타 2
        Public Etc3 As String                   '--- 기타 3
        Public Etc4 As String                   '--- 기타 4
        Public Etc5 As String                   '--- 기타 5
        Public Etc6 As String                   '--- 기타 6
        Public Etc7 As String                   '--- 기타 7
        Public Etc8 As String                   '--- 기타 8
        Public Etc9 As String                   '--- 기타 9
        Public Etc10 As String                  '--- 기타 10
        Public orderNumber As String            '--- 중환자실에서 사용(2012-12-12)
        Public durNumber As String              '--- DUR 번호(2013-03-22)
        Public psyMedi As String                '--- 향정번호(2013-03-22)
        Public durSend As String                '--- 20C 2.04 - 2011-01-21
        Public Etc11 As String                  '--- Outage                      (Alert 체크박스용)
        Public Etc12 As String                  '--- Phase Group                  (진료실 특이사항)
        Public Etc13 As String                  '--- OrderContai
        Public Etc14 As String                  '--- RecomDay
        Public Etc15 As String                  '--- PATIENTTYPE
        Public Etc16 As String                  '--- Shift
        Public Etc17 As String                  '--- Itemno
        Public Etc18 As String                  '--- Dayindex                      (Hit용)
        Public Etc19 As String                  '--- Comment
        Public Etc20 As String                  '--- Radioloygy
        Public pojang As String
        Public addOrder As String               '--- 20C 2.05 추가처방(2011-04-07)  
        Public hCode As String                  '--- 택일병원 FL(2018-08-13)
        Public Outage As Double                 '--- 색깔 지정(2018-12-03) (INT_PRESCRIPTION_OUTAGE)
        Public Joje As String                   '--- 조제실 No (2020-02-03)
        Public buBCode As String                '--- 부단위 시험관 코드(2021-01-21)
        Public buChk As String                  '--- 부단위 체크(2021-01-21)
        Public buUser As String                 '--- 부단위 주치의(2021-01-21)
        Public buDate As String                 '--- 부단위 주치의(2021-01-21)
        Public JGubun As String                 '--- 전출 (2023-06-07) 
        ''' <summary>
        ''' chReadFromRs never sets orderCount, so it stays at the 0 that Initialize gives it on
        ''' records built there.
        ''' </summary>
        Public orderCount As Integer
        Public Sub Initialize()
            Auto = 0
            gdAuto = 0
            jrAuto = 0
            jyAuto = 0
            Saup = ""
            Weibgu = ""
            Chart = ""
            Yuhyung = ""
            Jinchal = ""
            Ymd = ""
            Gubun = ""
            SebuGubun = ""
            JupYmd = ""
            Dup1 = 0
            Dup = 0
            ysCode = ""
            Chk = ""
            Myung = ""
            Ilto = 0
            Chongto = 0
            Haesu = 0
            Gumymd = ""
            subCode = ""
            subMyung = ""
            sutakChk = ""
            Jungsang = ""
            Values = ""
            mCodeGubun = ""
            SaveChk = ""
            Yongbup = ""
            Chamgo = ""
            Username = ""
            DC = ""
            orderDay = ""
            orderChongto = 0
            oIlto = 0
            oHaesu = 0
            oChongto = 0
            oYongbup = ""
            oSutak = ""
            Progress = ""
            ProgressRtf = ""
            inDate = ""
            acDate = ""
            opDate = ""
            acUser = ""
            opUser = ""
            ' The Integer 0 is converted implicitly to the string "0", which needs Option Strict
            ' Off, so after Initialize acSign and opSign hold "0" rather than an empty string.
            acSign = 0
            opSign = 0
            acCert = ""
            opCert = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Etc6 = ""
            Etc7 = ""
            Etc8 = ""
            Etc9 = ""
            Etc10 = ""
            orderNumber = ""
            durNumber = ""
            psyMedi = ""
            durSend = ""
            Etc11 = ""
            Etc12 = ""
            Etc13 = ""
            Etc14 = ""
            Etc15 = ""
            addOrder = ""
            hCode = ""
            Outage = 0
            Joje = ""
            ' JGubun is cleared here, although no reader in this file ever assigns it a value.
            JGubun = ""

            orderCount = 0
        End Sub
    End Structure

    ''' <summary>
    ''' Initialize resets every field, strings to empty and numbers to 0, and laReadFromRs fills all
    ''' of them; like the other records it is copied on every assignment.
    ''' </summary>
    Public Structure laRecord                   '--- Laboratory 의 구조체
        Public Auto As Double                   '--- 자동 증가 번호
        Public gdAuto As Double                 '--- 원목 자동 증가 번호
        Public chAuto As Double                 '--- 진료 자동 증가 번호
        Public jyAuto As Double                 '--- 교수 자동 증가 번호
        Public Key As String                    '--- 변환 키 필드
        Public Dup As Integer                   '--- 중복
        Public barNo As String                  '--- BarCode No.
        Public ysCode As String                 '--- 원내 코드
        Public subCode As String                '--- Sub_Code
        Public subMyung As String               '--- Sub_Myung
        Public Chk As String                    '--- Lab 체크 
        Public Beginymd As String               '--- 검사 시작 날짜
        Public Finishymd As String              '--- 검사 종료 날짜

        Public Values As String                 '--- Valuse
        Public Jungsang As String               '--- 정상 단위
        Public Chamgo As String                 '--- 참고
        Public abNormal As String               '--- Abnormal
        Public Danwi As String                 '--- 단위
        Public equipNo As Integer               '--- Unit Code
        Public equipComputer As String          '--- Unit Computer
        Public equipLink As Integer             '--- Unit Link
        Public midCode As String                '--- 중분류 코드
        Public sampleType As String             '--- 검체 종류
        Public Labs As String                   '--- Laboratory 명칭
        Public linkNo As String                 '--- 지정 Lab 번호
        Public barType As String                '--- BarCode Type

        Public Username As String
        Public Etc1 As String                   '--- 기타 1
        Public Etc2 As String                   '--- 기타 2
        Public Etc3 As String                   '--- 기타 3
        Public Etc4 As String                   '--- 기타 4
        Public Etc5 As String                   '--- 기타 5
        Public Dc As String                     '--- Doctor code

        Public inDate As String              '--- Progress
        Public acDate As String                 '--- Acknowledge datetime 
        Public opDate As String                 '--- Open datetime
        Public acUser As String                 '--- Acknowledge user id
        Public opUser As String                 '--- Open user id
        Public acSign As String                 '--- Acknowledge 확인 표시
        Public opSign As String                 '--- Open 확인 표시
        Public acCert As String                 '--- Acknowledgement ceritificate ID
        Public opCert As String                 '--- Open ceritificate ID

        Public Etc6 As String                   '--- 기타 6
        Public Etc7 As String                   '--- 기타 7
        Public Etc8 As String                   '--- 기타 8
        Public Etc9 As String                   '--- 기타 9
        Public Etc10 As String                  '--- 기타 10
        Public Sub Initialize()
            Auto = 0
            gdAuto = 0
            chAuto = 0
            jyAuto = 0
            Key = ""
            Dup = 0
            barNo = ""
            ysCode = ""
            subCode = ""
            subMyung = ""
            Chk = ""
            Beginymd = ""
            Finishymd = ""

            Values = ""
            Jungsang = ""
            Chamgo = ""
            abNormal = ""
            Danwi = ""
            equipNo = 0
            equipComputer = ""
            equipLink = 0
            midCode = ""
            sampleType = ""
            Labs = ""
            linkNo = ""
            barType = ""

            Username = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
            Dc = ""

            inDate = ""
            acDate = ""
            opDate = ""
            acUser = ""
            opUser = ""
            acSign = ""
            opSign = ""
            acCert = ""
            opCert = ""

            Etc6 = ""
            Etc7 = ""
            Etc8 = ""
            Etc9 = ""
            Etc10 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Initialize clears every field, setting Danga, the only number, to 0; nothing in this file
    ''' fills this record from data.
    ''' </summary>
    Public Structure hYakgaRecord
        Public Code As String           '--- 코드
        Public Ymd As String            '--- 변환 날짜   20C --> 21C 변경 : Ymd
        Public Myung As String          '--- 명칭
        Public siteCode As String       '--- 사이트CODE
        Public Site As String           '--- 구분
        Public Danwi As String          '--- 단위        
        Public Content As String        '--- 권장수치 : '수치' Field 참조      '색깔 : B(Black), R(red)
        Public Danga As Double          '--- 단가
        Public oCode As String          '--- 원가코드
        Public Gubun As String          '--- 베이스구분   
        Public Sungbun As String        '--- 성분        
        Public Etc1 As String           '--- 기타 1
        Public Etc2 As String           '--- 기타 2
        Public Etc3 As String           '--- 기타 3
        Public Etc4 As String           '--- 기타 4
        Public Etc5 As String           '--- 기타 5
        Public Sub Initialize()
            Code = ""
            Ymd = ""
            Myung = ""
            siteCode = ""
            Site = ""
            Danwi = ""
            Content = ""
            Danga = 0
            oCode = ""
            Gubun = ""
            Sungbun = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Keeps Tejang and every Danga field as Doubles, while JkRecord declares same-named fields as
    ''' strings; copying from JkRecord goes through implicit conversion, and an empty string there
    ''' throws when converted to Double.
    ''' </summary>
    Public Structure hjkRecord
        Public Code As String           '--- 코드
        Public Ymd As String            '--- 적용 날짜                      Omy 를 Ymd로 id 변경
        Public yCode As String          '--- 약제코드
        Public korMyung As String       '--- 한글명칭
        Public engMyung As String       '--- 영문명칭
        Public Tejang As Double         '--- 약제 투약량
        Public boGu As String           '--- 보험구분
        Public boGasan As String        '--- 보험가산
        Public jbGu As String           '--- 조제료 구분
        Public jbGasan As String        '--- 조제료 가산
        Public sjGu As String           '--- 산정지구
        Public sjGasan As String        '--- 산정지구 가산액
        Public GhCheck As String        '--- M100분율
        Public SmCheck As String        '--- 수면(50%인경우)
        Public NaiCheck As String       '--- 내시경(50%인경우)
        Public XrayCheck As String      '--- X-Ray 50%
        Public MaCheck As String        '--- MRI,CT check (50%인경우)
        Public yCodeCheck As String     '--- 약제코드 체크 여부
        '--- 일반 환자의 단가 (급여)
        Public BoDanga As Double        '--- 의료보험 급여 단가
        Public BoKDanga As Double       '--- 의료보험 급여 단가
        Public BoSDanga As Double       '--- 의료보험 급여 단가
        Public jbDanga As Double        '--- 조제료
        Public JbKDanga As Double
        Public JbSDanga As Double       '--- 조제료단가
        Public IlDanga As Double        '--- 약가
        Public NoinCheck As String      '--- nonative check                                         
        Public Extend As String         '--- 연장 수가 Check
        Public Daeche As String         '--- 대체
        Public Username As String       '--- 주치의

        '--- hjkRecord Update (시험관 - 16)
        Public AddPct As String         '--- 가산비율
        Public MinusPct As String       '--- 감산비율
        Public Dur As String            '--- DUR드      

        '--- 수치변환 기준 나이 및 연령 단위 정보 Code
        Public Age As String            '--- 연령
        Public ageDanwi As String       '--- 연령

        Public Etc1 As String           '--- 기타 1
        Public Etc2 As String           '--- 기타 2
        Public Etc3 As String           '--- 기타 3
        ''' <summary>
        ''' Clears every field, setting strings to empty and the eight Doubles, Tejang and the seven
        ''' Danga fields, to 0.
        ''' </summary>
        Public Sub Initialize()
            Code = ""
            Ymd = ""
            yCode = ""
            korMyung = ""
            engMyung = ""
            Tejang = 0
            boGu = ""
            boGasan = ""
            jbGu = ""
            jbGasan = ""
            sjGu = ""
            sjGasan = ""
            GhCheck = ""
            SmCheck = ""
            NaiCheck = ""
            XrayCheck = ""
            MaCheck = ""
            yCodeCheck = ""
            BoDanga = 0
            BoKDanga = 0
            BoSDanga = 0
            jbDanga = 0
            JbKDanga = 0
            JbSDanga = 0
            IlDanga = 0
            NoinCheck = ""
            Extend = ""
            Daeche = ""
            Username = ""
            AddPct = ""
            MinusPct = ""
            Dur = ""
            Age = ""
            ageDanwi = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' Shares many field names with YsRecord but stores MaxIlto and childIlto1 to childIlto4 as
    ''' Doubles, so moving values from YsRecord needs conversion, and an empty YsRecord string
    ''' cannot become a Double.
    ''' </summary>
    Public Structure hysRecord
        Public Code As String           '--- 코드
        Public hmCode As String         '--- 항목코드
        Public Yakgu As String          '--- 약구분
        Public sutakGu As String        '--- 수탁구분
        Public Yoyangno As String       '--- 요양번호
        Public Bunryu As String         '--- 분류번호
        Public Danwi As String          '--- 단위
        Public DCode As String          '--- Default 오더 자동복사 
        Public Haesu As String          '--- 회수
        Public Ilto As String           '--- 일투
        Public Day As String            '--- 요일
        Public buCode As String         '--- 부 코드
        Public skCode As String         '--- 세부 코드
        Public Jungji As String         '--- 정지
        Public Yewe As String           '--- 약외
        Public gmCode As String         '--- Generic Code
        Public Amp As String            '--- Amp. 구분
        Public DayCheck As String       '--- 일투 수정 불허
        Public HaesuCheck As String     '--- 횟수 수정
        Public Yongbup As String        '--- 용법 사용체크
        Public Jobang As String         '--- 조분 사용체크
        Public Chamgo As String         '--- 참고 사용체크
        Public Sungbun As String        '--- 성분
        Public Username As String       '--- 주치의
        Public Minwg As String          '--- 수치변환 가능한 copy 수치의 최소값
        Public Maxwg As String          '--- 수치변환 가능한 copy 수치의 최대값
        Public Addwg As String          '--- 수치변환 가능한 copy 수치의 증가값
        Public MinIlto As String        '--- 일투 최소값
        Public AddIlto As String        '--- 일투 증가값
        Public WeChk As String          '--- 수치변환 없음 체크
        Public spCode As String             
        Public hChk As String           '--- 보험코드 사용체크
        Public notLDRG As String        '--- 종합 선별사용 Check
        Public Bigup As String          '--- 급여코드
        Public boHoon As String         '--- 급여코드(의료법)
        Public Jinchal As String        '--- 약재장 진찰
        Public MaxIlto As Double        '--- 일투 최대값                                    MaxIlto 를 maxIlto 로 변경
        Public notJumsu As String       '--- 집계 제외
        Public childIlto1 As Double     '--- 소아 투약량 1
        Public childIlto2 As Double     '--- 소아 투약량 2
        Public childIlto3 As Double     '--- 소아 투약량 3
        Public childIlto4 As Double     '--- 소아 투약량 4
        Public subChk As String         '--- 부 처방
        Public Basis As String          '--- 세분류
        Public Etc1 As String           '--- 기타 1
        Public Etc2 As String           '--- 기타 2
        Public Etc3 As String           '--- 기타 3
        Public Etc4 As String           '--- 기타 4
        Public Etc5 As String           '--- 기타 5
        ''' <summary>
        ''' Resets every field: the five Doubles become 0 and the rest empty strings.
        ''' </summary>
        Public Sub Initialize()
            Code = ""
            hmCode = ""
            Yakgu = ""
            sutakGu = ""
            Yoyangno = ""
            Bunryu = ""
            Danwi = ""
            DCode = ""
            Haesu = ""
            Ilto = ""
            Day = ""
            buCode = ""
            skCode = ""
            Jungji = ""
            Yewe = ""
            gmCode = ""
            Amp = ""
            DayCheck = ""
            HaesuCheck = ""
            Yongbup = ""
            Jobang = ""
            Chamgo = ""
            Sungbun = ""
            Username = ""
            Minwg = ""
            Maxwg = ""
            Addwg = ""
            MinIlto = ""
            AddIlto = ""
            WeChk = ""
            spCode = ""
            hChk = ""
            notLDRG = ""
            Bigup = ""
            boHoon = ""
            Jinchal = ""
            MaxIlto = 0
            notJumsu = ""
            childIlto1 = 0
            childIlto2 = 0
            childIlto3 = 0
            childIlto4 = 0
            subChk = ""
            Basis = ""
            Etc1 = ""
            Etc2 = ""
            Etc3 = ""
            Etc4 = ""
            Etc5 = ""
        End Sub
    End Structure

    ''' <summary>
    ''' There is no Initialize, so every field of a new value, including the shared irR, is Nothing
    ''' until assigned. VB's = treats Nothing and "" as equal, but calling a String member such as
    ''' Length or Trim() on one throws NullReferenceException.
    ''' </summary>
    Public Structure IRLotNoRecord
        Public VcnCode As String
        Public UsrCode As String
        Public lotno As String
        Public vacode As String
        Public vaname As String
        Public lopperid As String
        Public vendorcode As String
        Public vendorname As String
        Public unit As String
        Public ReCode As String
    End Structure

    ''' <summary>
    ''' There is no Initialize, so the strings start as Nothing and jbDanga and ilDanga at 0; Danga
    ''' is a string while those two are Doubles, so arithmetic mixing them needs conversion.
    ''' </summary>
    Public Structure JaeryoRecord
        Public Code As String           '--- 코드'
        Public Ymd As String            '--- 자료 변환 일자'               Omy 를 ymd로 변경
        Public Myung As String          '--- 명칭'
        public Size As String           '--- 크기
        Public Danwi As String          '--- 단위'
        Public Danga As String          '--- 단가'
        Public Site As String           '--- 수납된 곳'
        Public Jaejil As String         '--- 재질'
        Public suibSite As String       '--- 수입처
        Public Gupyeo As String         '--- 급여구분
        Public Gu As String             '--- 수가코드(2017-09-06)
        Public jbDanga As Double        '--- jbDanga''
        Public ilDanga As Double        '--- ilDanga''
        Public Multiple As String       '--- 수치변환
    End Structure

    ''' <summary>
    ''' Every field is a string and there is no Initialize, so Gasan, Jumsu and Danga start as
    ''' Nothing and must be converted before any arithmetic.
    ''' </summary>
    Public Structure SugaRecord
        Public hCode As String          '--- 상위코드
        Public mCode As String          '--- 소분류코드
        Public Gu As String             '--- 구분
        Public Gasan As String          '--- 가산 비율
        Public Jumsu As String          '--- 점수
        Public Ymd As String            '--- 기준일                              OMy -> Ymd로 변경
        Public Bunryu As String         '--- 분류번호
        Public Code As String           '--- 코드
        Public Myung As String          '--- 한글명
        Public Danga As String          '--- 단가
    End Structure

    ''' <summary>
    ''' There is no Initialize, so its strings start as Nothing and jbDanga, IlDanga and BokDanga at
    ''' 0. Danga here is a string, unlike those three Doubles.
    ''' </summary>
    Public Structure YakgaRecord
        Public Code As String           '--- 코드
        Public Ymd As String            '--- 변환날자'                                       OMy -> Ymd로 변경
        Public delGu As String          '--- 삭제구분
        Public Danga As String          '--- 단가     
        Public Tejang As String         '--- 투약량
        Public Toyeo As String          '--- 투여경로'
        Public Myung As String          '--- 한글명칭'
        Public Fixed As String          '--- Fix명칭'
        Public Danwi As String          '--- 단위'
        Public Site As String           '--- Site
        Public Bunryu As String         '--- 분류코드
        Public Sungbun As String        '--- 성분코드
        Public Junmun As String         '--- 전문약
        Public TejangGu As String       '--- 특정구분
        Public Dongdeung As String      '--- 동등생물학적동등성여부
        Public Daeche As String         '--- 대체
        Public Yewe1 As String          '--- 약외구분1
        Public Yewe2 As String          '--- 약외구분2
        Public Yewe3 As String          '--- 약외구분3
        Public Jojegu As String         '--- 조제구분
        Public Bigub As String          '--- 급여구분
        Public Dur As String            '--- DUR
        Public Age As String            '--- 연령
        Public ageDanwi As String       '--- 연령단위
        Public Cymd As String           '--- Close날자
        Public Etc1 As String           '--- 기타1
        Public Etc2 As String           '--- 기타2                                         Etc2 = 설정유무
        Public Etc3 As String           '--- 기타3                                         Etc3 = 종별가산코드
        Public siteCode As String
        Public Yewe As String
        Public Bohun As String
        Public jbDanga As Double        '--- 조제료 단가                  JbDanga 를 jbDanga로 변경
        Public IlDanga As Double        '--- 약가 단가
        Public Rarity As String         '--- 요양번호
        Public BokDanga As Double       '--- 급여 단가                   BoKDanga 를 BokDanga로 변경
        ''' <summary>
        ''' Not is a reserved word in Visual Basic, so this field is named _Not and is written as
        ''' record._Not.
        ''' </summary>
        Public _Not As String           '--- 묶음처방에서 제외
        Public Etc4 As String
        Public Etc5 As String
        Public Etc6 As String


        Public Gu As String             '--- 응급구분'
        Public equalCode As String      '--- 동일성분 코드'(성분코드'+ 투여경로'+ 단위'+ Site)'
        Public cfixed As String         '--- 수납명 미포함'
        Public Bigo As String           '--- 비고
        Public Etc7 As String           '--- 기타 7
        Public Etc8 As String           '--- 기타 8
        Public Etc9 As String           '--- 기타 9
        Public Etc10 As String          '--- 기타 10
        Public Multiple As String       '--- 수치변환
        Public Gupyeo As String
    End Structure

    ''' <summary>
    ''' There is no Initialize, so nTab defaults to 0 and every string to Nothing; the group codes
    ''' Lgroup, Mgroup and Sgroup are separate from their name fields, and nothing here keeps the
    ''' two in step.
    ''' </summary>
    Public Structure ccRecord
        Public Gubun As String          '--- 구분
        Public Code As String           '--- 진료과 코드
        Public Bunryu As String         '--- 분류
        Public Myung As String          '--- 진료과 명칭
        public Myung2 As String
        Public Jinchal As String        '--- 진찰코드
        Public UserName As String       '--- 담당교수명
        Public Etc1 As String           '--- 기타 1
        Public Etc2 As String           '--- 기타 2
        Public Etc3 As String           '--- 기타 3
        Public Etc4 As String           '--- 기타 4  대장원내코드와 pacs * 으로 분리표시
        Public Etc5 As String           '--- 기타 5
        Public nTab As Integer
        Public Name As String           
        Public JinchalName As String    

        Public GbSection As String      '--- CODE Section
        Public Lgroup As String         
        Public Mgroup As String         '--- Middle group
        Public Sgroup As String         '--- Small group
        Public LgroupName As String     
        Public MgroupName As String     '--- Middle group name
        Public SgroupName As String     '--- Small group name
    End Structure

    ''' <summary>
    ''' There is no Initialize, and ageMin and ageMax are strings, so range checks need numeric
    ''' conversion; compared as text, "9" sorts after "120".
    ''' </summary>
    Public Structure skRecord
        Public Code As String           '--- 코드'
        Public Ymd As String            '--- 적용 날짜               OMy -> Ymd로 변경'
        Public korMyung As String       '--- 한글명칭'
        Public engMyung As String       '--- 영문명칭'
        Public ChCode As String         '--- 항목코드'
        Public Kwamok As String         '--- 관리과목
        Public Mansung As String        '--- 만성구분
        Public SpecialCode As String    '--- 특수관리                 특수관리대상 FLAG(24),N
        Public Jungji As String         '--- 정지
        Public UserName As String       '--- 주치의'
        Public Imperfect As String      '--- 불확실 질병                 불확실코드 -> Imperfect로 변경
        Public Sex As String            '--- 상병 성별                imp_sex 값 변경('1' -> '남')
        Public ageMin As String         '--- 상병나이 min               imp_aginun 값 '140'을 '120'으로 변경
        Public ageMax As String         '--- 상병나이 max
        Public NotMain As String        '--- 상병에서 제외
        Public Etc1 As String           '--- 기타 1
        Public Etc2 As String           '--- 기타 2
        Public Etc3 As String           '--- 기타 3
    End Structure

    ''' <summary>
    ''' Every field except Danga is a string and there is no Initialize, so a new value has Danga 0
    ''' and Nothing in every other field.
    ''' </summary>
    Public Structure yakgaChangeListRecord
        Public yCode As String
        Public Myung As String
        Public Site As String
        Public Fixed As String
        Public Danwi As String
        Public Danga As Double
        Public Junmun As String
        Public Sungbun As String
        Public Toyeo As String
        Public Bunryu As String
        Public oyCode As String
        Public ysCode As String
        Public nysCode As String
        Public siteCode As String
    End Structure
End Module
