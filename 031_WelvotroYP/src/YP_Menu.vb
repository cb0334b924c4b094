' Opens the screen or report chosen by a menu entry. The entry's MenuID is mapped to a new JS_Form
' in YP_MenuMdi, which then hosts it as an MDI child of JS_MainForm and records a "Run" entry
' through YY_ActionLogs. Any MenuID that YP_MenuMdi does not list goes to YP_MenuDlg, which
' handles the YP_frmMaster_Calc IDs by showing that form modally and writing its own log entry.
' Many form classes serve several departments, so each case gives the instance its own Name and a
' title suffix. Before the form is shown, YP_MenuMdi passes that Name to JS_IsOpenedForm and drops
' the new instance if the check succeeds.
Imports Welvotro.AP
Imports Welvotro.Libs

Public Module YP_Menu
    ''' <summary>
    ''' Gets a JS_MenuAllow entry and uses only its MenuID to pick the form, then hands the whole
    ''' object to JS_IsOpenedForm and to the form. Matching is an exact, case-sensitive string
    ''' comparison, and only the first matching Case runs. For example, MenuID "YPW34" creates
    ''' YP_rpt34Rate, renames it "YP_rpt34RateW" and appends ": Dệt" to its existing Text. No shown
    ''' case leaves f set to Nothing, so Nothing after the Select means the ID went to Case Else.
    ''' </summary>
    Sub YP_MenuMdi(allow As JS_MenuAllow)
        ' Stays Nothing unless a Case below creates a form. The check after the Select relies on
        ' this to tell a handled ID from one passed to YP_MenuDlg.
        Dim f As JS_Form = Nothing

        ' Each group of cases shares a one-letter Name suffix and a title suffix. Shared classes
        ' such as YP_frmDailySche, the item sheets, the wage forms and the grouped reports are
        ' renamed in every group where they appear. Department-specific classes, such as
        ' YP_frmDailyWorkYarn or YP_rpt31Yarn, keep their default Name and Text.
        Select Case allow.MenuID
            Case "YPYS"
                ' The Name suffix "Y" sets this instance apart from the YP_frmDailySche instances
                ' renamed "W", "C", "F" and so on below. Without a distinct Name, JS_IsOpenedForm
                ' would get the same name for every department. The title suffix is appended with
                ' +=, so it follows whatever Text the constructor set.
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheY" : f.Text += ": Sợi"
            Case "YPYW"
                ' No rename here. The open-form check uses whatever Name this class sets for
                ' itself.
                f = New YP_frmDailyWorkYarn()
            Case "YPYO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1Y" : f.Text += ": Sợi"
            Case "YPYL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2Y" : f.Text += ": Sợi"
            Case "YPYG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3Y" : f.Text += ": Sợi"
            Case "YPYR"
                f = New YP_frmWageRate() : f.Name = "YP_frmWageRateY" : f.Text += ": Sợi"
            Case "YPYP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceY" : f.Text += ": Sợi"
            Case "YPY31"
                f = New YP_rpt31Yarn()
            Case "YPY32"
                f = New YP_rpt32Yarn()
            Case "YPY33"
                f = New YP_rpt33Group() : f.Name = "YP_rpt33GroupY" : f.Text += ": Sợi"
            Case "YPY38"
                f = New YP_rpt38Group() : f.Name = "YP_rpt38GroupY" : f.Text += ": Sợi"
            Case "YPY34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateY" : f.Text += ": Sợi"
            Case "YPY35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceY" : f.Text += ": Sợi"
            Case "YPY36"
                f = New YP_rpt36Group() : f.Name = "YP_rpt36GroupY" : f.Text += ": Sợi"
            Case "YPY37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherY" : f.Text += ": Sợi"
            Case "YPY39"
                f = New YP_rpt39Group() : f.Name = "YP_rpt39GroupY" : f.Text += ": Sợi"

            ' The same pattern repeats with Name suffix "W" and title suffix ": Dệt". Keeping each
            ' suffix letter the same within a group is what lets each department open its own copy
            ' of a shared form alongside the others.
            Case "YPWS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheW" : f.Text += ": Dệt"
            Case "YPWW"
                f = New YP_frmDailyWorkWeave()
            Case "YPWO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1W" : f.Text += ": Dệt"
            Case "YPWL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2W" : f.Text += ": Dệt"
            Case "YPWG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3W" : f.Text += ": Dệt"
            Case "YPWP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceW" : f.Text += ": Dệt"
            Case "YPW31"
                f = New YP_rpt31Weave()
            Case "YPW32"
                f = New YP_rpt32Weave()
            Case "YPW34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateW" : f.Text += ": Dệt"
            Case "YPW35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceW" : f.Text += ": Dệt"
            Case "YPW36"
                f = New YP_rpt36Weave()
            Case "YPW37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherW" : f.Text += ": Dệt"
            Case "YPW39"
                f = New YP_rpt39Weave()
            Case "YPW44"
                f = New YP_rpt44Weave()
            Case "YPW61"
                f = New YP_rpt61General() : f.Name = "YP_rpt61GeneralW" : f.Text += ": Dệt"
            Case "YPW62"
                f = New YP_rpt62General() : f.Name = "YP_rpt62GeneralW" : f.Text += ": Dệt"
            Case "YPW63"
                f = New YP_rpt63General() : f.Name = "YP_rpt63GeneralW" : f.Text += ": Dệt"

            Case "YPCS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheC" : f.Text += ": Tráng ghép"
            Case "YPCW"
                f = New YP_frmDailyWorkCoated()
            Case "YPCO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1C" : f.Text += ": Tráng ghép"
            Case "YPCL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2C" : f.Text += ": Tráng ghép"
            Case "YPCG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3C" : f.Text += ": Tráng ghép"
            Case "YPCR"
                f = New YP_frmWageRate() : f.Name = "YP_frmWageRateC" : f.Text += ": Tráng ghép"
            Case "YPCP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceC" : f.Text += ": Tráng ghép"

            ' YPCC1 and YPCC2 create the same YP_frmCapacity class but set Names "C1" and "C2" and
            ' different title suffixes. Both can therefore be open at once and still stay apart
            ' from the "YPZC" instance further down.
            Case "YPCC1"
                f = New YP_frmCapacity() : f.Name = "YP_frmCapacityC1" : f.Text += ": Tráng"
            Case "YPCC2"
                f = New YP_frmCapacity() : f.Name = "YP_frmCapacityC2" : f.Text += ": Ghép"
            Case "YPC31"
                f = New YP_rpt31Coated()
            Case "YPC32"
                f = New YP_rpt32Coated()
            Case "YPC33"
                f = New YP_rpt33Group() : f.Name = "YP_rpt33GroupC" : f.Text += ": Tráng ghép"
            Case "YPC38"
                f = New YP_rpt38Group() : f.Name = "YP_rpt38GroupC" : f.Text += ": Tráng ghép"
            Case "YPC34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateC" : f.Text += ": Tráng ghép"
            Case "YPC35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceC" : f.Text += ": Tráng ghép"
            Case "YPC36"
                f = New YP_rpt36Group() : f.Name = "YP_rpt36GroupC" : f.Text += ": Tráng ghép"
            Case "YPC37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherC" : f.Text += ": Tráng ghép"
            Case "YPC39"
                f = New YP_rpt39Group() : f.Name = "YP_rpt39GroupC" : f.Text += ": Tráng ghép"
            Case "YPC41"
                f = New YP_rpt41Coated()
            Case "YPC42"
                f = New YP_rpt42Coated()
            Case "YPC43"
                f = New YP_rpt43Coated()

            Case "YPC61"
                f = New YP_rpt61General() : f.Name = "YP_rpt61GeneralC" : f.Text += ": Tráng ghép"
            Case "YPC62"
                f = New YP_rpt62General() : f.Name = "YP_rpt62GeneralC" : f.Text += ": Tráng ghép"

            Case "YPFS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheF" : f.Text += ": In flexo"
            Case "YPFW"
                f = New YP_frmDailyWorkFlexo()
            Case "YPFO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1F" : f.Text += ": In flexo"
            Case "YPFL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2F" : f.Text += ": In flexo"
            Case "YPFG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3F" : f.Text += ": In flexo"
            Case "YPFR"
                f = New YP_frmWageRate() : f.Name = "YP_frmWageRateF" : f.Text += ": In Flexo"
            Case "YPFP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceF" : f.Text += ": In flexo"
            Case "YPF31"
                f = New YP_rpt31Flexo()
            Case "YPF32"
                f = New YP_rpt32Flexo()
            Case "YPF33"
                f = New YP_rpt33Group() : f.Name = "YP_rpt33GroupF" : f.Text += ": In flexo"
            Case "YPF38"
                f = New YP_rpt38Group() : f.Name = "YP_rpt38GroupF" : f.Text += ": In flexo"
            Case "YPF34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateF" : f.Text += ": In flexo"
            Case "YPF35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceF" : f.Text += ": In flexo"
            Case "YPF36"
                f = New YP_rpt36Group() : f.Name = "YP_rpt36GroupF" : f.Text += ": In flexo"
            Case "YPF37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherF" : f.Text += ": In flexo"
            Case "YPF39"
                f = New YP_rpt39Group() : f.Name = "YP_rpt39GroupF" : f.Text += ": In flexo"

            ' Some group IDs, such as YPF51 or YPW44, map to a department-specific class with no
            ' rename. Their identity in the open check is just the class's own Name.
            Case "YPF51"
                f = New YP_rpt51Flexo()
            Case "YPF61"
                f = New YP_rpt61General() : f.Name = "YP_rpt61GeneralF" : f.Text += ": In flexo"
            Case "YPF62"
                f = New YP_rpt62General() : f.Name = "YP_rpt62GeneralF" : f.Text += ": In flexo"

            Case "YPMS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheM" : f.Text += ": In màng"
            Case "YPMW"
                f = New YP_frmDailyWorkMbrane()
            Case "YPMO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1M" : f.Text += ": In màng"
            Case "YPML"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2M" : f.Text += ": In màng"
            Case "YPMG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3M" : f.Text += ": In màng"
            Case "YPMR"
                f = New YP_frmWageRate() : f.Name = "YP_frmWageRateM" : f.Text += ": In màng"
            Case "YPMP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceM" : f.Text += ": In màng"
            Case "YPM31"
                f = New YP_rpt31Mbrane()
            Case "YPM32"
                f = New YP_rpt32Mbrane()
            Case "YPM33"
                f = New YP_rpt33Group() : f.Name = "YP_rpt33GroupM" : f.Text += ": In màng"
            Case "YPM38"
                f = New YP_rpt38Group() : f.Name = "YP_rpt38GroupM" : f.Text += ": In màng"
            Case "YPM34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateM" : f.Text += ": In màng"
            Case "YPM35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceM" : f.Text += ": In màng"
            Case "YPM36"
                f = New YP_rpt36Group() : f.Name = "YP_rpt36GroupM" : f.Text += ": In màng"
            Case "YPM37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherM" : f.Text += ": In màng"
            Case "YPM39"
                f = New YP_rpt39Group() : f.Name = "YP_rpt39GroupM" : f.Text += ": In màng"
            Case "YPM51"
                f = New YP_rpt51Mbrane()
            Case "YPM61"
                f = New YP_rpt61General() : f.Name = "YP_rpt61GeneralM" : f.Text += ": In màng"
            Case "YPM62"
                f = New YP_rpt62General() : f.Name = "YP_rpt62GeneralM" : f.Text += ": In màng"

            ' The title suffix in this group has commas in it. Since it is appended as plain text,
            ' it appears in the window title exactly as written.
            Case "YPSS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPSW"
                f = New YP_frmDailyWorkSplit()
            Case "YPSO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1S" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPSL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2S" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPSG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3S" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPSP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPSR"
                f = New YP_frmWageRate() : f.Name = "YP_frmWageRateS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPS31"
                f = New YP_rpt31Split()
            Case "YPS32"
                f = New YP_rpt32Split()
            Case "YPS34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPS35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPS36"
                f = New YP_rpt36Split()
            Case "YPS37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPS39"
                f = New YP_rpt39Split()
            Case "YPS61"
                f = New YP_rpt61General() : f.Name = "YP_rpt61GeneralS" : f.Text += ": Hàng cắt, Lộn và PE"
            Case "YPS62"
                f = New YP_rpt62General() : f.Name = "YP_rpt62GeneralS" : f.Text += ": Hàng cắt, Lộn và PE"

            Case "YPES"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheE" : f.Text += ": Hoàn tất"
            Case "YPEW"
                f = New YP_frmDailyWorkEnd()
            Case "YPEO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1E" : f.Text += ": Hoàn tất"
            Case "YPEL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2E" : f.Text += ": Hoàn tất"
            Case "YPEG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3E" : f.Text += ": Hoàn tất"
            Case "YPEP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceE" : f.Text += ": Hoàn tất"
            Case "YPE31"
                f = New YP_rpt31Ended()
            Case "YPE32"
                f = New YP_rpt32Ended()
            Case "YPE33"
                f = New YP_rpt33Ended()
            Case "YPE34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateE" : f.Text += ": Hoàn tất"
            Case "YPE35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceE" : f.Text += ": Hoàn tất"
            Case "YPE36"
                f = New YP_rpt36Ended()
            Case "YPE37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherE" : f.Text += ": Hoàn tất"
            Case "YPE38"
                f = New YP_rpt38Ended()
            Case "YPE39"
                f = New YP_rpt39Ended()

            Case "YPPS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheP" : f.Text += ": Đóng gói"
            Case "YPPW"
                f = New YP_frmDailyWorkPackage()
            Case "YPPO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1P" : f.Text += ": Đóng gói"
            Case "YPPL"
                f = New YP_frmItemSheet2 : f.Name = "YP_frmItemSheet2P" : f.Text += ": Đóng gói"
            Case "YPPG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3P" : f.Text += ": Đóng gói"
            Case "YPPP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceP" : f.Text += ": Đóng gói"
            ' This ID sits among the packaging cases but creates a form from the SS namespace with
            ' no rename. It is handled like any other MDI child, including the open check and the
            ' log entry.
            Case "SSCN"
                f = New SS.SS_frmContList()
            Case "YPP31"
                f = New YP_rpt31Package()
            Case "YPP32"
                f = New YP_rpt32Package()
            Case "YPP34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateP" : f.Text += ": Đóng gói"
            Case "YPP35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceP" : f.Text += ": Đóng gói"
            Case "YPP36"
                f = New YP_rpt36Package()
            Case "YPP37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherP" : f.Text += ": Đóng gói"
            Case "YPP39"
                f = New YP_rpt39Package()
            Case "YPP71"
                f = New YP_rpt71Packing()
            Case "YPP72"
                f = New YP_rpt72Packing()
            Case "YPP73"
                f = New YP_rpt73Packing()

            Case "YPRS"
                f = New YP_frmDailySche : f.Name = "YP_frmDailyScheR" : f.Text += ": Tạo hạt"
            Case "YPRW"
                f = New YP_frmDailyWorkRecycle()
            Case "YPRO"
                f = New YP_frmItemSheet1 : f.Name = "YP_frmItemSheet1R" : f.Text += ": Tạo hạt"
            Case "YPRG"
                f = New YP_frmItemSheet3 : f.Name = "YP_frmItemSheet3R" : f.Text += ": Tạo hạt"
            Case "YPRR"
                f = New YP_frmWageRate() : f.Name = "YP_frmWageRateR" : f.Text += ": Tạo hạt"
            Case "YPRP"
                f = New YP_frmWagePrice() : f.Name = "YP_frmWagePriceR" : f.Text += ": Tạo hạt"
            Case "YPR31"
                f = New YP_rpt31Recycle()
            Case "YPR32"
                f = New YP_rpt32Recycle()
            Case "YPR33"
                f = New YP_rpt33Group() : f.Name = "YP_rpt33GroupR" : f.Text += ": Tạo hạt"
            Case "YPR38"
                f = New YP_rpt38Group() : f.Name = "YP_rpt38GroupR" : f.Text += ": Tạo hạt"
            Case "YPR34"
                f = New YP_rpt34Rate() : f.Name = "YP_rpt34RateR" : f.Text += ": Tạo hạt"
            Case "YPR35"
                f = New YP_rpt35Price() : f.Name = "YP_rpt35PriceR" : f.Text += ": Tạo hạt"
            Case "YPR36"
                f = New YP_rpt36Group() : f.Name = "YP_rpt36GroupR" : f.Text += ": Tạo hạt"
            Case "YPR37"
                f = New YP_rpt37Other() : f.Name = "YP_rpt37OtherR" : f.Text += ": Tạo hạt"
            Case "YPR39"
                f = New YP_rpt39Group() : f.Name = "YP_rpt39GroupR" : f.Text += ": Tạo hạt"

            ' The IDs from here to YPZS are not grouped by department, and none of them change
            ' Text.
            Case "YPVR"
                f = New YP_frmDeliveryRequire()
            Case "YPVW"
                ' This creates a form from the SS namespace, as "SSCN" does above, and keeps that
                ' form's own Name.
                f = New SS.SS_frmWeighing()
            Case "YPV41"
                f = New YP_rpt41Truck()
            Case "YPZC"
                ' The object initializer sets only Name, which keeps "YP_frmCapacityZ" apart from
                ' the C1 and C2 instances in the open check. Text is left as the constructor set
                ' it.
                f = New YP_frmCapacity() With {.Name = "YP_frmCapacityZ"}
            Case "YPZ81"
                f = New YP_rpt81General()
            Case "YPZ82"
                f = New YP_rpt82General()
            Case "YPZ83"
                f = New YP_rpt83General()
            Case "YPZ91"
                f = New YP_rpt91General()
            Case "YPZS"
                f = New YP_frmSetup()

            ' For an ID not listed above, the choice passes to the modal handler, and f stays
            ' Nothing here. If YP_MenuDlg also has no match, the thread sleeps 100 ms in each
            ' method, about 200 ms in all, and nothing opens or is logged.
            Case Else
                YP_MenuDlg(allow)
        End Select

        ' This path is reached after YP_MenuDlg returns. For a modal ID, that is only after the
        ' dialog has closed and its own log entry has been written, so returning here prevents a
        ' second log entry for the same click.
        If f Is Nothing Then
            System.Threading.Thread.Sleep(100)
            Exit Sub
        End If

        ' The check runs before MenuAllow is set and before Show, so a refused instance is never
        ' attached to the MDI parent. It receives the per-department Name set in the Select. For
        ' example, a second "YPC34" passes "YP_rpt34RateC" again, while a "YPW34" passes
        ' "YP_rpt34RateW".
        If JS_IsOpenedForm(f.Name, allow) Then
            ' The new instance was only built, never shown, so it is disposed here. The method
            ' then exits without writing a log entry, which means only openings that actually
            ' happen reach YY_ActionLogs.
            JS_WaitFormClose() : f.Dispose() : Exit Sub
        End If

        With f
            ' MenuAllow is assigned before Show. This makes the menu entry available to the form's
            ' Load handling, which runs during the first Show in Windows Forms.
            .MenuAllow = allow
            .MdiParent = JS_MainForm
            ' Show is non-blocking, so the log entry below is written as soon as the child window
            ' appears, not when it closes.
            .Show()
        End With

        ' The log entry has the MenuID, and both text fields are set to "Run". It is the same
        ' shape as the entry YP_MenuDlg writes, so both paths log alike.
        Dim p As New JS_ParaFR
        With p
            .MenuID = allow.MenuID
            .CustomText = "Run"
            .OptionText = "Run"
        End With
        YY_ActionLogs(p)
    End Sub

    ''' <summary>
    ''' Handles the menu IDs that open YP_frmMaster_Calc as a modal dialog owned by JS_MainForm.
    ''' Every case creates the same class, and only the title suffix differs, reusing the department
    ''' suffixes from YP_MenuMdi. The Name is never changed, and there is no open-form check here.
    ''' </summary>
    Private Sub YP_MenuDlg(allow As JS_MenuAllow)
        Dim f As JS_Form = Nothing

        ' There is no Case Else here. An unknown ID leaves f as Nothing and is handled by the
        ' early exit below.
        Select Case allow.MenuID
            Case "YPY9"
                ' Only Text gets a suffix. For example, "YPY9" shows YP_frmMaster_Calc with ":
                ' Sợi" appended, and "YPR9" with ": Tạo hạt" appended.
                f = New YP_frmMaster_Calc : With f : .Text += ": Sợi" : End With
            Case "YPW9"
                f = New YP_frmMaster_Calc : With f : .Text += ": Dệt" : End With
            Case "YPC9"
                f = New YP_frmMaster_Calc : With f : .Text += ": Tráng ghép" : End With
            Case "YPF9"
                f = New YP_frmMaster_Calc : With f : .Text += ": In flexo" : End With
            Case "YPM9"
                f = New YP_frmMaster_Calc : With f : .Text += ": In màng" : End With
            Case "YPS9"
                f = New YP_frmMaster_Calc : With f : .Text += ": Hàng cắt, Lộn và PE" : End With
            Case "YPE9"
                f = New YP_frmMaster_Calc : With f : .Text += ": Hoàn tất" : End With
            Case "YPP9"
                f = New YP_frmMaster_Calc : With f : .Text += ": Đóng gói" : End With
            Case "YPR9"
                f = New YP_frmMaster_Calc : With f : .Text += ": Tạo hạt" : End With
        End Select

        ' This is the unmatched-ID exit. After the 100 ms sleep, control returns to YP_MenuMdi,
        ' where f is also Nothing, so it sleeps again and exits without opening anything.
        If f Is Nothing Then System.Threading.Thread.Sleep(100) : Exit Sub

        ' MenuAllow is set before ShowDialog, so the dialog can read the menu entry while it
        ' loads, just as the MDI children do.
        With f
            .MenuAllow = allow
            ' ShowDialog blocks until the user closes the form, and JS_MainForm is passed as the
            ' owner. This blocking is why the log entry below records the run after the dialog has
            ' closed.
            .ShowDialog(JS_MainForm)
        End With

        ' The log entry has the same fields and "Run" values as in YP_MenuMdi. Only this method
        ' writes the entry for modal IDs, because YP_MenuMdi exits early when its f is Nothing.
        Dim p As New JS_ParaFR
        With p
            .MenuID = allow.MenuID
            .CustomText = "Run"
            .OptionText = "Run"
        End With
        ' Logging runs however the dialog was closed, since this code does not read the ShowDialog
        ' result.
        YY_ActionLogs(p)
    End Sub

End Module
