Imports System.Reflection
Imports System.Text
Imports System.CodeDom.Compiler


Partial Module VST
#Region "User-Defined Functions, Subroutins or Macros"
#End Region

    Partial Public Class FunctionGroup
        ''' <summary>
        ''' Builds the catalogue of worksheet formulas for one category, or for every category when
        ''' cat is All, and returns it sorted with FormulaFunctionComparer. Each entry carries the
        ''' formula name, its syntax and summary text read from XVST.mainres, the category, and a
        ''' per-entry Boolean flag. Nothing is cached. Every call repeats all the resource lookups
        ''' and object creation, and All repeats them once for each of the nine categories.
        ''' </summary>
        Private Function AddFunction(ByVal cat As FunctionType) As ArrayList
            ' A new list is made on every call, so a caller can add, remove or reorder items
            ' without affecting any other call's result. The entries are new objects each time
            ' too, since every case constructs them afresh.
            Dim list As New ArrayList
            ' There is no Case Else. A FunctionType value that matches none of these cases falls
            ' through and returns an empty list, with no error.
            Select Case cat
                ' All never calls itself with All, so the recursion is one level deep and always
                ' ends. A category added to FunctionType is not part of All until it gets its own
                ' AddRange line here, even if it has its own Case below.
                Case FunctionType.All
                    ' Each nested call builds its entries with its own category value, so in the
                    ' All list every entry keeps its real category, never All. The nested call
                    ' sorts its own list before returning. The sort at the end of this outer call
                    ' then reorders the combined list, so the order of these nine AddRange lines
                    ' does not decide what the caller sees. AddRange copies the item references
                    ' from the nested list, and the nested list itself is then dropped.
                    list.AddRange(AddFunction(FunctionType.DateTime))
                    ' Engineering is passed as a literal, so the nested call runs the Engineering
                    ' case below and returns its 39 entries already sorted, each storing
                    ' Engineering as its category. Removing this line would drop those entries
                    ' from the All list only. A direct call with Engineering runs its own case and
                    ' never goes through this branch.
                    list.AddRange(AddFunction(FunctionType.Engineering))
                    ' The Financial call adds 60 entries. FVSCHEDULE, IRR, MIRR and NPV keep their
                    ' True flag inside the All list. AddRange only copies references to the
                    ' objects the nested call built and sets no field on them, so each item
                    ' reports the same values it would report after a direct Financial call.
                    list.AddRange(AddFunction(FunctionType.Financial))
                    ' Information adds 16 entries to the combined list. Each item keeps the
                    ' category it was built with, so within the All list the category field shows
                    ' that COUNTBLANK came from this group. It does not come from Mathematic,
                    ' where COUNTIF sits, or from Statistic, where COUNT and COUNTA sit.
                    list.AddRange(AddFunction(FunctionType.Information))
                    ' Logical adds the fewest entries of the nine calls, six in all. Its names
                    ' FALSE and TRUE are ordinary formula-name strings and have no link to the
                    ' Boolean passed as the last argument. The item named TRUE still carries False
                    ' in that position, and the item named AND carries True.
                    list.AddRange(AddFunction(FunctionType.Logical))
                    ' Lookup adds 12 entries. Each of the nine nested calls in this branch makes
                    ' its own GetString calls and builds its own FormulaFunction objects, and none
                    ' reuses work from another. One All request therefore costs the nine direct
                    ' calls combined, plus one more sort over the whole list.
                    list.AddRange(AddFunction(FunctionType.Lookup))
                    ' Mathematic adds 60 entries, the same count as Financial. Eleven of them pass
                    ' True as the last argument, more than any group except Statistic. The
                    ' category passed here is the Mathematic member itself, so every item from
                    ' this call stores Mathematic, whatever its formula name suggests.
                    list.AddRange(AddFunction(FunctionType.Mathematic))
                    ' Statistic is the largest group, with 78 entries, 43 of which pass True. It
                    ' alone supplies about a quarter of the All list and of the resource lookups
                    ' one All request makes, since each entry costs two GetString calls.
                    list.AddRange(AddFunction(FunctionType.Statistic))
                    ' Text is the last nested call. When it returns, the All branch ends and
                    ' control leaves the Select Case for the shared sort. Across the nine calls
                    ' the combined list holds 313 entries: 21 DateTime, 39 Engineering, 60
                    ' Financial, 16 Information, 6 Logical, 12 Lookup, 60 Mathematic, 78 Statistic
                    ' and 21 Text. That means 626 GetString calls for one All request. DOLLAR
                    ' counts twice in that total, and 64 of the 313 items carry True as the last
                    ' argument.
                    list.AddRange(AddFunction(FunctionType.Text))
                ' Inside each category case, cat is passed unchanged to every entry. The category
                ' stored on an entry is therefore the value this call was made with, whether it
                ' came from the caller or from the All branch above.
                Case FunctionType.DateTime
                    ' Each entry reads its text from two keys: "function.<category>.syntax.<NAME>"
                    ' and "function.<category>.summary.<NAME>". Here <category> is spelled as in
                    ' this case label, and <NAME> is the same text as the first argument. For DATE
                    ' that gives function.DateTime.syntax.DATE and function.DateTime.summary.DATE.
                    ' The keys are literal strings, so renaming a FunctionType member or a formula
                    ' name does not rename them. A new entry needs both keys present in mainres
                    ' under the matching category prefix.
                    list.Add(New FormulaFunction("DATE", XVST.mainres.GetString("function.DateTime.syntax.DATE"), XVST.mainres.GetString("function.DateTime.summary.DATE"), cat, False))
                    ' Every line in this case has the same shape: the name literal, the syntax
                    ' key, the summary key, cat, then the flag. The name is written three times on
                    ' each line. A line copied to add a new formula must change all three. If a
                    ' key is left unchanged, the new name would show another formula's text, and
                    ' nothing in this method notices the mismatch.
                    list.Add(New FormulaFunction("DATEDIF", XVST.mainres.GetString("function.DateTime.syntax.DATEDIF"), XVST.mainres.GetString("function.DateTime.summary.DATEDIF"), cat, False))
                    list.Add(New FormulaFunction("DATEVALUE", XVST.mainres.GetString("function.DateTime.syntax.DATEVALUE"), XVST.mainres.GetString("function.DateTime.summary.DATEVALUE"), cat, False))
                    list.Add(New FormulaFunction("DAY", XVST.mainres.GetString("function.DateTime.syntax.DAY"), XVST.mainres.GetString("function.DateTime.summary.DAY"), cat, False))
                    list.Add(New FormulaFunction("DAYS360", XVST.mainres.GetString("function.DateTime.syntax.DAYS360"), XVST.mainres.GetString("function.DateTime.summary.DAYS360"), cat, False))
                    list.Add(New FormulaFunction("EDATE", XVST.mainres.GetString("function.DateTime.syntax.EDATE"), XVST.mainres.GetString("function.DateTime.summary.EDATE"), cat, False))
                    list.Add(New FormulaFunction("EOMONTH", XVST.mainres.GetString("function.DateTime.syntax.EOMONTH"), XVST.mainres.GetString("function.DateTime.summary.EOMONTH"), cat, False))
                    list.Add(New FormulaFunction("HOUR", XVST.mainres.GetString("function.DateTime.syntax.HOUR"), XVST.mainres.GetString("function.DateTime.summary.HOUR"), cat, False))
                    list.Add(New FormulaFunction("MINUTE", XVST.mainres.GetString("function.DateTime.syntax.MINUTE"), XVST.mainres.GetString("function.DateTime.summary.MINUTE"), cat, False))
                    list.Add(New FormulaFunction("MONTH", XVST.mainres.GetString("function.DateTime.syntax.MONTH"), XVST.mainres.GetString("function.DateTime.summary.MONTH"), cat, False))
                    list.Add(New FormulaFunction("NETWORKDAYS", XVST.mainres.GetString("function.DateTime.syntax.NETWORKDAYS"), XVST.mainres.GetString("function.DateTime.summary.NETWORKDAYS"), cat, False))
                    ' NOW and TODAY follow the same path as every other DateTime entry. This
                    ' method adds no special handling for them. Their flag is False, and their
                    ' text is read from the usual key pair under the function.DateTime prefix.
                    list.Add(New FormulaFunction("NOW", XVST.mainres.GetString("function.DateTime.syntax.NOW"), XVST.mainres.GetString("function.DateTime.summary.NOW"), cat, False))
                    list.Add(New FormulaFunction("SECOND", XVST.mainres.GetString("function.DateTime.syntax.SECOND"), XVST.mainres.GetString("function.DateTime.summary.SECOND"), cat, False))
                    list.Add(New FormulaFunction("TIME", XVST.mainres.GetString("function.DateTime.syntax.TIME"), XVST.mainres.GetString("function.DateTime.summary.TIME"), cat, False))
                    list.Add(New FormulaFunction("TIMEVALUE", XVST.mainres.GetString("function.DateTime.syntax.TIMEVALUE"), XVST.mainres.GetString("function.DateTime.summary.TIMEVALUE"), cat, False))
                    list.Add(New FormulaFunction("TODAY", XVST.mainres.GetString("function.DateTime.syntax.TODAY"), XVST.mainres.GetString("function.DateTime.summary.TODAY"), cat, False))
                    list.Add(New FormulaFunction("WEEKDAY", XVST.mainres.GetString("function.DateTime.syntax.WEEKDAY"), XVST.mainres.GetString("function.DateTime.summary.WEEKDAY"), cat, False))
                    list.Add(New FormulaFunction("WEEKNUM", XVST.mainres.GetString("function.DateTime.syntax.WEEKNUM"), XVST.mainres.GetString("function.DateTime.summary.WEEKNUM"), cat, False))
                    ' WORKDAY and NETWORKDAYS above share part of their names but are separate
                    ' literals with separate key pairs. Each reads only the two keys that end in
                    ' its own full name, so editing one formula's text in mainres leaves the other
                    ' unchanged.
                    list.Add(New FormulaFunction("WORKDAY", XVST.mainres.GetString("function.DateTime.syntax.WORKDAY"), XVST.mainres.GetString("function.DateTime.summary.WORKDAY"), cat, False))
                    list.Add(New FormulaFunction("YEAR", XVST.mainres.GetString("function.DateTime.syntax.YEAR"), XVST.mainres.GetString("function.DateTime.summary.YEAR"), cat, False))
                    ' YEARFRAC closes the DateTime case with its 21st entry. Every DateTime line
                    ' passes False as the last argument, so a direct DateTime call returns a list
                    ' in which that flag is False on every item.
                    list.Add(New FormulaFunction("YEARFRAC", XVST.mainres.GetString("function.DateTime.syntax.YEARFRAC"), XVST.mainres.GetString("function.DateTime.summary.YEARFRAC"), cat, False))
                ' This case runs for a direct call with Engineering and for the nested call from
                ' the All branch. In both, cat holds Engineering, so each entry below stores that
                ' category. VB runs only the first matching Case, and each category label appears
                ' once in this Select, so the order of the Case blocks does not change which block
                ' runs.
                Case FunctionType.Engineering
                    ' Engineering names that contain digits, such as BIN2DEC or IMLOG10, are used
                    ' exactly as written in both the first argument and the two resource keys.
                    list.Add(New FormulaFunction("BESSELI", XVST.mainres.GetString("function.Engineering.syntax.BESSELI"), XVST.mainres.GetString("function.Engineering.summary.BESSELI"), cat, False))
                    list.Add(New FormulaFunction("BESSELJ", XVST.mainres.GetString("function.Engineering.syntax.BESSELJ"), XVST.mainres.GetString("function.Engineering.summary.BESSELJ"), cat, False))
                    list.Add(New FormulaFunction("BESSELK", XVST.mainres.GetString("function.Engineering.syntax.BESSELK"), XVST.mainres.GetString("function.Engineering.summary.BESSELK"), cat, False))
                    list.Add(New FormulaFunction("BESSELY", XVST.mainres.GetString("function.Engineering.syntax.BESSELY"), XVST.mainres.GetString("function.Engineering.summary.BESSELY"), cat, False))
                    ' BIN2DEC belongs to a family of twelve conversion names in this case, three
                    ' for each of the prefixes BIN2, DEC2, HEX2 and OCT2. Each of these lines
                    ' writes its name three times. Changing the spelling in only one place would
                    ' make the name shown and the text read belong to different formulas.
                    list.Add(New FormulaFunction("BIN2DEC", XVST.mainres.GetString("function.Engineering.syntax.BIN2DEC"), XVST.mainres.GetString("function.Engineering.summary.BIN2DEC"), cat, False))
                    list.Add(New FormulaFunction("BIN2HEX", XVST.mainres.GetString("function.Engineering.syntax.BIN2HEX"), XVST.mainres.GetString("function.Engineering.summary.BIN2HEX"), cat, False))
                    list.Add(New FormulaFunction("BIN2OCT", XVST.mainres.GetString("function.Engineering.syntax.BIN2OCT"), XVST.mainres.GetString("function.Engineering.summary.BIN2OCT"), cat, False))
                    list.Add(New FormulaFunction("COMPLEX", XVST.mainres.GetString("function.Engineering.syntax.COMPLEX"), XVST.mainres.GetString("function.Engineering.summary.COMPLEX"), cat, False))
                    list.Add(New FormulaFunction("CONVERT", XVST.mainres.GetString("function.Engineering.syntax.CONVERT"), XVST.mainres.GetString("function.Engineering.summary.CONVERT"), cat, False))
                    list.Add(New FormulaFunction("DEC2BIN", XVST.mainres.GetString("function.Engineering.syntax.DEC2BIN"), XVST.mainres.GetString("function.Engineering.summary.DEC2BIN"), cat, False))
                    list.Add(New FormulaFunction("DEC2HEX", XVST.mainres.GetString("function.Engineering.syntax.DEC2HEX"), XVST.mainres.GetString("function.Engineering.summary.DEC2HEX"), cat, False))
                    list.Add(New FormulaFunction("DEC2OCT", XVST.mainres.GetString("function.Engineering.syntax.DEC2OCT"), XVST.mainres.GetString("function.Engineering.summary.DEC2OCT"), cat, False))
                    list.Add(New FormulaFunction("DELTA", XVST.mainres.GetString("function.Engineering.syntax.DELTA"), XVST.mainres.GetString("function.Engineering.summary.DELTA"), cat, False))
                    ' ERF and ERFC differ only by the trailing C, and so do their keys. Nothing in
                    ' this method checks that the text read matches the name beside it. If the two
                    ' lines' keys were swapped, each name would quietly receive the other's syntax
                    ' and summary.
                    list.Add(New FormulaFunction("ERF", XVST.mainres.GetString("function.Engineering.syntax.ERF"), XVST.mainres.GetString("function.Engineering.summary.ERF"), cat, False))
                    list.Add(New FormulaFunction("ERFC", XVST.mainres.GetString("function.Engineering.syntax.ERFC"), XVST.mainres.GetString("function.Engineering.summary.ERFC"), cat, False))
                    list.Add(New FormulaFunction("GESTEP", XVST.mainres.GetString("function.Engineering.syntax.GESTEP"), XVST.mainres.GetString("function.Engineering.summary.GESTEP"), cat, False))
                    list.Add(New FormulaFunction("HEX2BIN", XVST.mainres.GetString("function.Engineering.syntax.HEX2BIN"), XVST.mainres.GetString("function.Engineering.summary.HEX2BIN"), cat, False))
                    list.Add(New FormulaFunction("HEX2DEC", XVST.mainres.GetString("function.Engineering.syntax.HEX2DEC"), XVST.mainres.GetString("function.Engineering.summary.HEX2DEC"), cat, False))
                    list.Add(New FormulaFunction("HEX2OCT", XVST.mainres.GetString("function.Engineering.syntax.HEX2OCT"), XVST.mainres.GetString("function.Engineering.summary.HEX2OCT"), cat, False))
                    ' IMABS starts a run of 17 entries whose names begin with IM, IMREAL included
                    ' even though it is added after IMSIN. Like every other Engineering entry,
                    ' each of them passes False as the last argument.
                    list.Add(New FormulaFunction("IMABS", XVST.mainres.GetString("function.Engineering.syntax.IMABS"), XVST.mainres.GetString("function.Engineering.summary.IMABS"), cat, False))
                    list.Add(New FormulaFunction("IMAGINARY", XVST.mainres.GetString("function.Engineering.syntax.IMAGINARY"), XVST.mainres.GetString("function.Engineering.summary.IMAGINARY"), cat, False))
                    list.Add(New FormulaFunction("IMARGUMENT", XVST.mainres.GetString("function.Engineering.syntax.IMARGUMENT"), XVST.mainres.GetString("function.Engineering.summary.IMARGUMENT"), cat, False))
                    list.Add(New FormulaFunction("IMCONJUGATE", XVST.mainres.GetString("function.Engineering.syntax.IMCONJUGATE"), XVST.mainres.GetString("function.Engineering.summary.IMCONJUGATE"), cat, False))
                    list.Add(New FormulaFunction("IMCOS", XVST.mainres.GetString("function.Engineering.syntax.IMCOS"), XVST.mainres.GetString("function.Engineering.summary.IMCOS"), cat, False))
                    list.Add(New FormulaFunction("IMDIV", XVST.mainres.GetString("function.Engineering.syntax.IMDIV"), XVST.mainres.GetString("function.Engineering.summary.IMDIV"), cat, False))
                    list.Add(New FormulaFunction("IMEXP", XVST.mainres.GetString("function.Engineering.syntax.IMEXP"), XVST.mainres.GetString("function.Engineering.summary.IMEXP"), cat, False))
                    list.Add(New FormulaFunction("IMLN", XVST.mainres.GetString("function.Engineering.syntax.IMLN"), XVST.mainres.GetString("function.Engineering.summary.IMLN"), cat, False))
                    list.Add(New FormulaFunction("IMLOG10", XVST.mainres.GetString("function.Engineering.syntax.IMLOG10"), XVST.mainres.GetString("function.Engineering.summary.IMLOG10"), cat, False))
                    ' IMLOG2 and IMLOG10 are two separate entries with two separate key pairs. The
                    ' digits keep them apart in both the name and the keys, so the catalogue lists
                    ' both, each with its own text.
                    list.Add(New FormulaFunction("IMLOG2", XVST.mainres.GetString("function.Engineering.syntax.IMLOG2"), XVST.mainres.GetString("function.Engineering.summary.IMLOG2"), cat, False))
                    list.Add(New FormulaFunction("IMPOWER", XVST.mainres.GetString("function.Engineering.syntax.IMPOWER"), XVST.mainres.GetString("function.Engineering.summary.IMPOWER"), cat, False))
                    list.Add(New FormulaFunction("IMPRODUCT", XVST.mainres.GetString("function.Engineering.syntax.IMPRODUCT"), XVST.mainres.GetString("function.Engineering.summary.IMPRODUCT"), cat, False))
                    list.Add(New FormulaFunction("IMSIN", XVST.mainres.GetString("function.Engineering.syntax.IMSIN"), XVST.mainres.GetString("function.Engineering.summary.IMSIN"), cat, False))
                    ' IMREAL is added after IMSIN here. The sort at the end sets the order the
                    ' caller sees, so this placement has no effect on the returned list.
                    list.Add(New FormulaFunction("IMREAL", XVST.mainres.GetString("function.Engineering.syntax.IMREAL"), XVST.mainres.GetString("function.Engineering.summary.IMREAL"), cat, False))
                    list.Add(New FormulaFunction("IMSQRT", XVST.mainres.GetString("function.Engineering.syntax.IMSQRT"), XVST.mainres.GetString("function.Engineering.summary.IMSQRT"), cat, False))
                    list.Add(New FormulaFunction("IMSUB", XVST.mainres.GetString("function.Engineering.syntax.IMSUB"), XVST.mainres.GetString("function.Engineering.summary.IMSUB"), cat, False))
                    list.Add(New FormulaFunction("IMSUM", XVST.mainres.GetString("function.Engineering.syntax.IMSUM"), XVST.mainres.GetString("function.Engineering.summary.IMSUM"), cat, False))
                    list.Add(New FormulaFunction("OCT2BIN", XVST.mainres.GetString("function.Engineering.syntax.OCT2BIN"), XVST.mainres.GetString("function.Engineering.summary.OCT2BIN"), cat, False))
                    list.Add(New FormulaFunction("OCT2DEC", XVST.mainres.GetString("function.Engineering.syntax.OCT2DEC"), XVST.mainres.GetString("function.Engineering.summary.OCT2DEC"), cat, False))
                    ' OCT2HEX is the 39th and last Engineering entry. After it, control skips the
                    ' remaining Case blocks and goes straight to the sort, because a VB Select
                    ' Case runs at most one block.
                    list.Add(New FormulaFunction("OCT2HEX", XVST.mainres.GetString("function.Engineering.syntax.OCT2HEX"), XVST.mainres.GetString("function.Engineering.summary.OCT2HEX"), cat, False))
                ' Entries in this case read keys under the function.Financial prefix and store
                ' Financial as their category. Of the 60 entries here, only the four named in the
                ' FVSCHEDULE comment pass True.
                Case FunctionType.Financial
                    list.Add(New FormulaFunction("ACCRINT", XVST.mainres.GetString("function.Financial.syntax.ACCRINT"), XVST.mainres.GetString("function.Financial.summary.ACCRINT"), cat, False))
                    list.Add(New FormulaFunction("ACCRINTM", XVST.mainres.GetString("function.Financial.syntax.ACCRINTM"), XVST.mainres.GetString("function.Financial.summary.ACCRINTM"), cat, False))
                    list.Add(New FormulaFunction("AMORDEGRC", XVST.mainres.GetString("function.Financial.syntax.AMORDEGRC"), XVST.mainres.GetString("function.Financial.summary.AMORDEGRC"), cat, False))
                    list.Add(New FormulaFunction("AMORLINC", XVST.mainres.GetString("function.Financial.syntax.AMORLINC"), XVST.mainres.GetString("function.Financial.summary.AMORLINC"), cat, False))
                    list.Add(New FormulaFunction("COUPDAYS", XVST.mainres.GetString("function.Financial.syntax.COUPDAYS"), XVST.mainres.GetString("function.Financial.summary.COUPDAYS"), cat, False))
                    ' COUPDAYBS is added after COUPDAYS and before COUPDAYSNC. Its key pair still
                    ' ends in COUPDAYBS exactly, so its place among these lines does not affect
                    ' which text it reads.
                    list.Add(New FormulaFunction("COUPDAYBS", XVST.mainres.GetString("function.Financial.syntax.COUPDAYBS"), XVST.mainres.GetString("function.Financial.summary.COUPDAYBS"), cat, False))
                    list.Add(New FormulaFunction("COUPDAYSNC", XVST.mainres.GetString("function.Financial.syntax.COUPDAYSNC"), XVST.mainres.GetString("function.Financial.summary.COUPDAYSNC"), cat, False))
                    list.Add(New FormulaFunction("COUPNCD", XVST.mainres.GetString("function.Financial.syntax.COUPNCD"), XVST.mainres.GetString("function.Financial.summary.COUPNCD"), cat, False))
                    list.Add(New FormulaFunction("COUPNUM", XVST.mainres.GetString("function.Financial.syntax.COUPNUM"), XVST.mainres.GetString("function.Financial.summary.COUPNUM"), cat, False))
                    list.Add(New FormulaFunction("COUPPCD", XVST.mainres.GetString("function.Financial.syntax.COUPPCD"), XVST.mainres.GetString("function.Financial.summary.COUPPCD"), cat, False))
                    list.Add(New FormulaFunction("CUMIPMT", XVST.mainres.GetString("function.Financial.syntax.CUMIPMT"), XVST.mainres.GetString("function.Financial.summary.CUMIPMT"), cat, False))
                    list.Add(New FormulaFunction("CUMPRINC", XVST.mainres.GetString("function.Financial.syntax.CUMPRINC"), XVST.mainres.GetString("function.Financial.summary.CUMPRINC"), cat, False))
                    list.Add(New FormulaFunction("DB", XVST.mainres.GetString("function.Financial.syntax.DB"), XVST.mainres.GetString("function.Financial.summary.DB"), cat, False))
                    list.Add(New FormulaFunction("DDB", XVST.mainres.GetString("function.Financial.syntax.DDB"), XVST.mainres.GetString("function.Financial.summary.DDB"), cat, False))
                    list.Add(New FormulaFunction("DISC", XVST.mainres.GetString("function.Financial.syntax.DISC"), XVST.mainres.GetString("function.Financial.summary.DISC"), cat, False))
                    ' DOLLAR is listed here under Financial with function.Financial keys, and
                    ' again under Text with function.Text keys. In the All list these are two
                    ' separate entries with different categories and text, so the formula name
                    ' alone does not single out one entry there.
                    list.Add(New FormulaFunction("DOLLAR", XVST.mainres.GetString("function.Financial.syntax.DOLLAR"), XVST.mainres.GetString("function.Financial.summary.DOLLAR"), cat, False))
                    list.Add(New FormulaFunction("DOLLARDE", XVST.mainres.GetString("function.Financial.syntax.DOLLARDE"), XVST.mainres.GetString("function.Financial.summary.DOLLARDE"), cat, False))
                    list.Add(New FormulaFunction("DOLLARFR", XVST.mainres.GetString("function.Financial.syntax.DOLLARFR"), XVST.mainres.GetString("function.Financial.summary.DOLLARFR"), cat, False))
                    list.Add(New FormulaFunction("DURATION", XVST.mainres.GetString("function.Financial.syntax.DURATION"), XVST.mainres.GetString("function.Financial.summary.DURATION"), cat, False))
                    list.Add(New FormulaFunction("EFFECT", XVST.mainres.GetString("function.Financial.syntax.EFFECT"), XVST.mainres.GetString("function.Financial.summary.EFFECT"), cat, False))
                    ' EURO and EUROCONVERT share a prefix but use separate literals and separate
                    ' key pairs. A change to the EURO text in mainres does not reach EUROCONVERT,
                    ' and the reverse holds as well.
                    list.Add(New FormulaFunction("EURO", XVST.mainres.GetString("function.Financial.syntax.EURO"), XVST.mainres.GetString("function.Financial.summary.EURO"), cat, False))
                    list.Add(New FormulaFunction("EUROCONVERT", XVST.mainres.GetString("function.Financial.syntax.EUROCONVERT"), XVST.mainres.GetString("function.Financial.summary.EUROCONVERT"), cat, False))
                    list.Add(New FormulaFunction("FV", XVST.mainres.GetString("function.Financial.syntax.FV"), XVST.mainres.GetString("function.Financial.summary.FV"), cat, False))
                    ' The last argument is set entry by entry, not by category. Within Financial
                    ' it is True here and for IRR, MIRR and NPV, and False for the rest. A new
                    ' entry needs its own value chosen, not one copied from its neighbour.
                    list.Add(New FormulaFunction("FVSCHEDULE", XVST.mainres.GetString("function.Financial.syntax.FVSCHEDULE"), XVST.mainres.GetString("function.Financial.summary.FVSCHEDULE"), cat, True))
                    list.Add(New FormulaFunction("INTRATE", XVST.mainres.GetString("function.Financial.syntax.INTRATE"), XVST.mainres.GetString("function.Financial.summary.INTRATE"), cat, False))
                    list.Add(New FormulaFunction("IPMT", XVST.mainres.GetString("function.Financial.syntax.IPMT"), XVST.mainres.GetString("function.Financial.summary.IPMT"), cat, False))
                    ' IRR passes True. This is set by the literal on this line alone, not by
                    ' anything shared with nearby entries such as ISPMT, which passes False.
                    list.Add(New FormulaFunction("IRR", XVST.mainres.GetString("function.Financial.syntax.IRR"), XVST.mainres.GetString("function.Financial.summary.IRR"), cat, True))
                    list.Add(New FormulaFunction("ISPMT", XVST.mainres.GetString("function.Financial.syntax.ISPMT"), XVST.mainres.GetString("function.Financial.summary.ISPMT"), cat, False))
                    list.Add(New FormulaFunction("MDURATION", XVST.mainres.GetString("function.Financial.syntax.MDURATION"), XVST.mainres.GetString("function.Financial.summary.MDURATION"), cat, False))
                    list.Add(New FormulaFunction("MIRR", XVST.mainres.GetString("function.Financial.syntax.MIRR"), XVST.mainres.GetString("function.Financial.summary.MIRR"), cat, True))
                    list.Add(New FormulaFunction("NOMINAL", XVST.mainres.GetString("function.Financial.syntax.NOMINAL"), XVST.mainres.GetString("function.Financial.summary.NOMINAL"), cat, False))
                    list.Add(New FormulaFunction("NPER", XVST.mainres.GetString("function.Financial.syntax.NPER"), XVST.mainres.GetString("function.Financial.summary.NPER"), cat, False))
                    list.Add(New FormulaFunction("NPV", XVST.mainres.GetString("function.Financial.syntax.NPV"), XVST.mainres.GetString("function.Financial.summary.NPV"), cat, True))
                    list.Add(New FormulaFunction("ODDFPRICE", XVST.mainres.GetString("function.Financial.syntax.ODDFPRICE"), XVST.mainres.GetString("function.Financial.summary.ODDFPRICE"), cat, False))
                    list.Add(New FormulaFunction("ODDFYIELD", XVST.mainres.GetString("function.Financial.syntax.ODDFYIELD"), XVST.mainres.GetString("function.Financial.summary.ODDFYIELD"), cat, False))
                    list.Add(New FormulaFunction("ODDLPRICE", XVST.mainres.GetString("function.Financial.syntax.ODDLPRICE"), XVST.mainres.GetString("function.Financial.summary.ODDLPRICE"), cat, False))
                    list.Add(New FormulaFunction("ODDLYIELD", XVST.mainres.GetString("function.Financial.syntax.ODDLYIELD"), XVST.mainres.GetString("function.Financial.summary.ODDLYIELD"), cat, False))
                    list.Add(New FormulaFunction("PMT", XVST.mainres.GetString("function.Financial.syntax.PMT"), XVST.mainres.GetString("function.Financial.summary.PMT"), cat, False))
                    list.Add(New FormulaFunction("PPMT", XVST.mainres.GetString("function.Financial.syntax.PPMT"), XVST.mainres.GetString("function.Financial.summary.PPMT"), cat, False))
                    list.Add(New FormulaFunction("PRICE", XVST.mainres.GetString("function.Financial.syntax.PRICE"), XVST.mainres.GetString("function.Financial.summary.PRICE"), cat, False))
                    list.Add(New FormulaFunction("PRICEDISC", XVST.mainres.GetString("function.Financial.syntax.PRICEDISC"), XVST.mainres.GetString("function.Financial.summary.PRICEDISC"), cat, False))
                    list.Add(New FormulaFunction("PRICEMAT", XVST.mainres.GetString("function.Financial.syntax.PRICEMAT"), XVST.mainres.GetString("function.Financial.summary.PRICEMAT"), cat, False))
                    list.Add(New FormulaFunction("PV", XVST.mainres.GetString("function.Financial.syntax.PV"), XVST.mainres.GetString("function.Financial.summary.PV"), cat, False))
                    list.Add(New FormulaFunction("RATE", XVST.mainres.GetString("function.Financial.syntax.RATE"), XVST.mainres.GetString("function.Financial.summary.RATE"), cat, False))
                    list.Add(New FormulaFunction("RECEIVED", XVST.mainres.GetString("function.Financial.syntax.RECEIVED"), XVST.mainres.GetString("function.Financial.summary.RECEIVED"), cat, False))
                    list.Add(New FormulaFunction("SLN", XVST.mainres.GetString("function.Financial.syntax.SLN"), XVST.mainres.GetString("function.Financial.summary.SLN"), cat, False))
                    list.Add(New FormulaFunction("SYD", XVST.mainres.GetString("function.Financial.syntax.SYD"), XVST.mainres.GetString("function.Financial.summary.SYD"), cat, False))
                    list.Add(New FormulaFunction("TBILLEQ", XVST.mainres.GetString("function.Financial.syntax.TBILLEQ"), XVST.mainres.GetString("function.Financial.summary.TBILLEQ"), cat, False))
                    list.Add(New FormulaFunction("TBILLPRICE", XVST.mainres.GetString("function.Financial.syntax.TBILLPRICE"), XVST.mainres.GetString("function.Financial.summary.TBILLPRICE"), cat, False))
                    list.Add(New FormulaFunction("TBILLYIELD", XVST.mainres.GetString("function.Financial.syntax.TBILLYIELD"), XVST.mainres.GetString("function.Financial.summary.TBILLYIELD"), cat, False))
                    list.Add(New FormulaFunction("VDB", XVST.mainres.GetString("function.Financial.syntax.VDB"), XVST.mainres.GetString("function.Financial.summary.VDB"), cat, False))
                    ' XIRR passes False, and so does XNPV on the next line, while IRR and NPV
                    ' above pass True. The flag is a literal written on each line, so formulas
                    ' with related names get no shared value.
                    list.Add(New FormulaFunction("XIRR", XVST.mainres.GetString("function.Financial.syntax.XIRR"), XVST.mainres.GetString("function.Financial.summary.XIRR"), cat, False))
                    list.Add(New FormulaFunction("XNPV", XVST.mainres.GetString("function.Financial.syntax.XNPV"), XVST.mainres.GetString("function.Financial.summary.XNPV"), cat, False))
                    list.Add(New FormulaFunction("YIELD", XVST.mainres.GetString("function.Financial.syntax.YIELD"), XVST.mainres.GetString("function.Financial.summary.YIELD"), cat, False))
                    list.Add(New FormulaFunction("YIELDDISC", XVST.mainres.GetString("function.Financial.syntax.YIELDDISC"), XVST.mainres.GetString("function.Financial.summary.YIELDDISC"), cat, False))
                    list.Add(New FormulaFunction("YIELDMAT", XVST.mainres.GetString("function.Financial.syntax.YIELDMAT"), XVST.mainres.GetString("function.Financial.summary.YIELDMAT"), cat, False))
                ' Entries here use the function.Information prefix and store Information as their
                ' category. Eleven of the 16 entries have names starting with IS, from ISBLANK to
                ' ISTEXT. Each of those passes False, so COUNTBLANK is the single True item in
                ' this group.
                Case FunctionType.Information
                    ' COUNTBLANK is grouped under Information and passes True, unlike the other
                    ' entries in this case, which all pass False.
                    list.Add(New FormulaFunction("COUNTBLANK", XVST.mainres.GetString("function.Information.syntax.COUNTBLANK"), XVST.mainres.GetString("function.Information.summary.COUNTBLANK"), cat, True))
                    list.Add(New FormulaFunction("ERRORTYPE", XVST.mainres.GetString("function.Information.syntax.ERRORTYPE"), XVST.mainres.GetString("function.Information.summary.ERRORTYPE"), cat, False))
                    list.Add(New FormulaFunction("ISBLANK", XVST.mainres.GetString("function.Information.syntax.ISBLANK"), XVST.mainres.GetString("function.Information.summary.ISBLANK"), cat, False))
                    list.Add(New FormulaFunction("ISERR", XVST.mainres.GetString("function.Information.syntax.ISERR"), XVST.mainres.GetString("function.Information.summary.ISERR"), cat, False))
                    ' ISERROR and ISERR above differ by a suffix, as ERF and ERFC do. Each has its
                    ' own key pair, and no check here ties the text read to the name shown, so
                    ' both lines must be kept in step by hand.
                    list.Add(New FormulaFunction("ISERROR", XVST.mainres.GetString("function.Information.syntax.ISERROR"), XVST.mainres.GetString("function.Information.summary.ISERROR"), cat, False))
                    list.Add(New FormulaFunction("ISEVEN", XVST.mainres.GetString("function.Information.syntax.ISEVEN"), XVST.mainres.GetString("function.Information.summary.ISEVEN"), cat, False))
                    list.Add(New FormulaFunction("ISLOGICAL", XVST.mainres.GetString("function.Information.syntax.ISLOGICAL"), XVST.mainres.GetString("function.Information.summary.ISLOGICAL"), cat, False))
                    list.Add(New FormulaFunction("ISNA", XVST.mainres.GetString("function.Information.syntax.ISNA"), XVST.mainres.GetString("function.Information.summary.ISNA"), cat, False))
                    list.Add(New FormulaFunction("ISNONTEXT", XVST.mainres.GetString("function.Information.syntax.ISNONTEXT"), XVST.mainres.GetString("function.Information.summary.ISNONTEXT"), cat, False))
                    list.Add(New FormulaFunction("ISNUMBER", XVST.mainres.GetString("function.Information.syntax.ISNUMBER"), XVST.mainres.GetString("function.Information.summary.ISNUMBER"), cat, False))
                    list.Add(New FormulaFunction("ISODD", XVST.mainres.GetString("function.Information.syntax.ISODD"), XVST.mainres.GetString("function.Information.summary.ISODD"), cat, False))
                    list.Add(New FormulaFunction("ISREF", XVST.mainres.GetString("function.Information.syntax.ISREF"), XVST.mainres.GetString("function.Information.summary.ISREF"), cat, False))
                    list.Add(New FormulaFunction("ISTEXT", XVST.mainres.GetString("function.Information.syntax.ISTEXT"), XVST.mainres.GetString("function.Information.summary.ISTEXT"), cat, False))
                    ' One-letter formula names such as N here and T under Text use the same key
                    ' pattern as the rest. This one gives function.Information.syntax.N and
                    ' function.Information.summary.N.
                    list.Add(New FormulaFunction("N", XVST.mainres.GetString("function.Information.syntax.N"), XVST.mainres.GetString("function.Information.summary.N"), cat, False))
                    ' NA, N and ISNA are three separate entries with keys ending in NA, N and
                    ' ISNA. Each line reads only its own pair, so the short names do not overlap
                    ' in the resource lookups.
                    list.Add(New FormulaFunction("NA", XVST.mainres.GetString("function.Information.syntax.NA"), XVST.mainres.GetString("function.Information.summary.NA"), cat, False))
                    list.Add(New FormulaFunction("TYPE", XVST.mainres.GetString("function.Information.syntax.TYPE"), XVST.mainres.GetString("function.Information.summary.TYPE"), cat, False))
                ' Entries here read keys under function.Logical and store Logical as their
                ' category. This case holds six entries, so a direct Logical call makes twelve
                ' GetString calls and sorts six items.
                Case FunctionType.Logical
                    ' In the Logical group, AND and OR pass True as the last argument, while
                    ' FALSE, IF, NOT and TRUE pass False.
                    list.Add(New FormulaFunction("AND", XVST.mainres.GetString("function.Logical.syntax.AND"), XVST.mainres.GetString("function.Logical.summary.AND"), cat, True))
                    ' FALSE is the formula name here, and the last argument is the Boolean False.
                    ' Changing the name literal does not change the flag, and changing the flag
                    ' does not change which keys are read.
                    list.Add(New FormulaFunction("FALSE", XVST.mainres.GetString("function.Logical.syntax.FALSE"), XVST.mainres.GetString("function.Logical.summary.FALSE"), cat, False))
                    list.Add(New FormulaFunction("IF", XVST.mainres.GetString("function.Logical.syntax.IF"), XVST.mainres.GetString("function.Logical.summary.IF"), cat, False))
                    list.Add(New FormulaFunction("NOT", XVST.mainres.GetString("function.Logical.syntax.NOT"), XVST.mainres.GetString("function.Logical.summary.NOT"), cat, False))
                    list.Add(New FormulaFunction("OR", XVST.mainres.GetString("function.Logical.syntax.OR"), XVST.mainres.GetString("function.Logical.summary.OR"), cat, True))
                    list.Add(New FormulaFunction("TRUE", XVST.mainres.GetString("function.Logical.syntax.TRUE"), XVST.mainres.GetString("function.Logical.summary.TRUE"), cat, False))
                ' Entries here read keys under function.Lookup and store Lookup as their category.
                ' Of the 12 entries, HLOOKUP, LOOKUP and VLOOKUP pass True. Nine pass False, among
                ' them the COLUMN, COLUMNS, ROW and ROWS names.
                Case FunctionType.Lookup
                    list.Add(New FormulaFunction("ADDRESS", XVST.mainres.GetString("function.Lookup.syntax.ADDRESS"), XVST.mainres.GetString("function.Lookup.summary.ADDRESS"), cat, False))
                    list.Add(New FormulaFunction("CHOOSE", XVST.mainres.GetString("function.Lookup.syntax.CHOOSE"), XVST.mainres.GetString("function.Lookup.summary.CHOOSE"), cat, False))
                    list.Add(New FormulaFunction("COLUMN", XVST.mainres.GetString("function.Lookup.syntax.COLUMN"), XVST.mainres.GetString("function.Lookup.summary.COLUMN"), cat, False))
                    list.Add(New FormulaFunction("COLUMNS", XVST.mainres.GetString("function.Lookup.syntax.COLUMNS"), XVST.mainres.GetString("function.Lookup.summary.COLUMNS"), cat, False))
                    list.Add(New FormulaFunction("HLOOKUP", XVST.mainres.GetString("function.Lookup.syntax.HLOOKUP"), XVST.mainres.GetString("function.Lookup.summary.HLOOKUP"), cat, True))
                    list.Add(New FormulaFunction("INDEX", XVST.mainres.GetString("function.Lookup.syntax.INDEX"), XVST.mainres.GetString("function.Lookup.summary.INDEX"), cat, False))
                    list.Add(New FormulaFunction("LOOKUP", XVST.mainres.GetString("function.Lookup.syntax.LOOKUP"), XVST.mainres.GetString("function.Lookup.summary.LOOKUP"), cat, True))
                    list.Add(New FormulaFunction("OFFSET", XVST.mainres.GetString("function.Lookup.syntax.OFFSET"), XVST.mainres.GetString("function.Lookup.summary.OFFSET"), cat, False))
                    list.Add(New FormulaFunction("ROW", XVST.mainres.GetString("function.Lookup.syntax.ROW"), XVST.mainres.GetString("function.Lookup.summary.ROW"), cat, False))
                    list.Add(New FormulaFunction("ROWS", XVST.mainres.GetString("function.Lookup.syntax.ROWS"), XVST.mainres.GetString("function.Lookup.summary.ROWS"), cat, False))
                    list.Add(New FormulaFunction("TRANSPOSE", XVST.mainres.GetString("function.Lookup.syntax.TRANSPOSE"), XVST.mainres.GetString("function.Lookup.summary.TRANSPOSE"), cat, False))
                    ' VLOOKUP is the 12th and last Lookup entry, and its True flag matches HLOOKUP
                    ' and LOOKUP. After this line, control goes to the sort with a list of 12
                    ' items.
                    list.Add(New FormulaFunction("VLOOKUP", XVST.mainres.GetString("function.Lookup.syntax.VLOOKUP"), XVST.mainres.GetString("function.Lookup.summary.VLOOKUP"), cat, True))
                ' Entries here read keys under function.Mathematic and store Mathematic as their
                ' category. Of the 60 entries, 11 pass True: COUNTIF, MULTINOMIAL, PRODUCT,
                ' SUBTOTAL, and the seven names from SUM to SUMXMY2.
                Case FunctionType.Mathematic
                    list.Add(New FormulaFunction("ABS", XVST.mainres.GetString("function.Mathematic.syntax.ABS"), XVST.mainres.GetString("function.Mathematic.summary.ABS"), cat, False))
                    list.Add(New FormulaFunction("ACOS", XVST.mainres.GetString("function.Mathematic.syntax.ACOS"), XVST.mainres.GetString("function.Mathematic.summary.ACOS"), cat, False))
                    list.Add(New FormulaFunction("ACOSH", XVST.mainres.GetString("function.Mathematic.syntax.ACOSH"), XVST.mainres.GetString("function.Mathematic.summary.ACOSH"), cat, False))
                    list.Add(New FormulaFunction("ASIN", XVST.mainres.GetString("function.Mathematic.syntax.ASIN"), XVST.mainres.GetString("function.Mathematic.summary.ASIN"), cat, False))
                    list.Add(New FormulaFunction("ASINH", XVST.mainres.GetString("function.Mathematic.syntax.ASINH"), XVST.mainres.GetString("function.Mathematic.summary.ASINH"), cat, False))
                    list.Add(New FormulaFunction("ATAN", XVST.mainres.GetString("function.Mathematic.syntax.ATAN"), XVST.mainres.GetString("function.Mathematic.summary.ATAN"), cat, False))
                    ' ATAN2 keeps its digit in the name literal and in both keys, so it reads a
                    ' different key pair from ATAN on the line above.
                    list.Add(New FormulaFunction("ATAN2", XVST.mainres.GetString("function.Mathematic.syntax.ATAN2"), XVST.mainres.GetString("function.Mathematic.summary.ATAN2"), cat, False))
                    list.Add(New FormulaFunction("ATANH", XVST.mainres.GetString("function.Mathematic.syntax.ATANH"), XVST.mainres.GetString("function.Mathematic.summary.ATANH"), cat, False))
                    list.Add(New FormulaFunction("CEILING", XVST.mainres.GetString("function.Mathematic.syntax.CEILING"), XVST.mainres.GetString("function.Mathematic.summary.CEILING"), cat, False))
                    list.Add(New FormulaFunction("COMBIN", XVST.mainres.GetString("function.Mathematic.syntax.COMBIN"), XVST.mainres.GetString("function.Mathematic.summary.COMBIN"), cat, False))
                    list.Add(New FormulaFunction("COS", XVST.mainres.GetString("function.Mathematic.syntax.COS"), XVST.mainres.GetString("function.Mathematic.summary.COS"), cat, False))
                    list.Add(New FormulaFunction("COSH", XVST.mainres.GetString("function.Mathematic.syntax.COSH"), XVST.mainres.GetString("function.Mathematic.summary.COSH"), cat, False))
                    ' COUNTIF is grouped under Mathematic, so its keys use the function.Mathematic
                    ' prefix, not function.Statistic. Moving it to another case means moving its
                    ' resource keys to match.
                    list.Add(New FormulaFunction("COUNTIF", XVST.mainres.GetString("function.Mathematic.syntax.COUNTIF"), XVST.mainres.GetString("function.Mathematic.summary.COUNTIF"), cat, True))
                    list.Add(New FormulaFunction("DEGREES", XVST.mainres.GetString("function.Mathematic.syntax.DEGREES"), XVST.mainres.GetString("function.Mathematic.summary.DEGREES"), cat, False))
                    list.Add(New FormulaFunction("EVEN", XVST.mainres.GetString("function.Mathematic.syntax.EVEN"), XVST.mainres.GetString("function.Mathematic.summary.EVEN"), cat, False))
                    list.Add(New FormulaFunction("EXP", XVST.mainres.GetString("function.Mathematic.syntax.EXP"), XVST.mainres.GetString("function.Mathematic.summary.EXP"), cat, False))
                    list.Add(New FormulaFunction("FACT", XVST.mainres.GetString("function.Mathematic.syntax.FACT"), XVST.mainres.GetString("function.Mathematic.summary.FACT"), cat, False))
                    list.Add(New FormulaFunction("FACTDOUBLE", XVST.mainres.GetString("function.Mathematic.syntax.FACTDOUBLE"), XVST.mainres.GetString("function.Mathematic.summary.FACTDOUBLE"), cat, False))
                    list.Add(New FormulaFunction("FLOOR", XVST.mainres.GetString("function.Mathematic.syntax.FLOOR"), XVST.mainres.GetString("function.Mathematic.summary.FLOOR"), cat, False))
                    list.Add(New FormulaFunction("GCD", XVST.mainres.GetString("function.Mathematic.syntax.GCD"), XVST.mainres.GetString("function.Mathematic.summary.GCD"), cat, False))
                    list.Add(New FormulaFunction("INT", XVST.mainres.GetString("function.Mathematic.syntax.INT"), XVST.mainres.GetString("function.Mathematic.summary.INT"), cat, False))
                    list.Add(New FormulaFunction("LCM", XVST.mainres.GetString("function.Mathematic.syntax.LCM"), XVST.mainres.GetString("function.Mathematic.summary.LCM"), cat, False))
                    list.Add(New FormulaFunction("LN", XVST.mainres.GetString("function.Mathematic.syntax.LN"), XVST.mainres.GetString("function.Mathematic.summary.LN"), cat, False))
                    list.Add(New FormulaFunction("LOG", XVST.mainres.GetString("function.Mathematic.syntax.LOG"), XVST.mainres.GetString("function.Mathematic.summary.LOG"), cat, False))
                    ' LN, LOG and LOG10 are three entries with three key pairs. LOG10 is not
                    ' derived from LOG in any way here. Each line reads its own text on its own.
                    list.Add(New FormulaFunction("LOG10", XVST.mainres.GetString("function.Mathematic.syntax.LOG10"), XVST.mainres.GetString("function.Mathematic.summary.LOG10"), cat, False))
                    list.Add(New FormulaFunction("MDETERM", XVST.mainres.GetString("function.Mathematic.syntax.MDETERM"), XVST.mainres.GetString("function.Mathematic.summary.MDETERM"), cat, False))
                    list.Add(New FormulaFunction("MINVERSE", XVST.mainres.GetString("function.Mathematic.syntax.MINVERSE"), XVST.mainres.GetString("function.Mathematic.summary.MINVERSE"), cat, False))
                    list.Add(New FormulaFunction("MMULT", XVST.mainres.GetString("function.Mathematic.syntax.MMULT"), XVST.mainres.GetString("function.Mathematic.summary.MMULT"), cat, False))
                    list.Add(New FormulaFunction("MOD", XVST.mainres.GetString("function.Mathematic.syntax.MOD"), XVST.mainres.GetString("function.Mathematic.summary.MOD"), cat, False))
                    list.Add(New FormulaFunction("MROUND", XVST.mainres.GetString("function.Mathematic.syntax.MROUND"), XVST.mainres.GetString("function.Mathematic.summary.MROUND"), cat, False))
                    list.Add(New FormulaFunction("MULTINOMIAL", XVST.mainres.GetString("function.Mathematic.syntax.MULTINOMIAL"), XVST.mainres.GetString("function.Mathematic.summary.MULTINOMIAL"), cat, True))
                    list.Add(New FormulaFunction("ODD", XVST.mainres.GetString("function.Mathematic.syntax.ODD"), XVST.mainres.GetString("function.Mathematic.summary.ODD"), cat, False))
                    list.Add(New FormulaFunction("PI", XVST.mainres.GetString("function.Mathematic.syntax.PI"), XVST.mainres.GetString("function.Mathematic.summary.PI"), cat, False))
                    list.Add(New FormulaFunction("POWER", XVST.mainres.GetString("function.Mathematic.syntax.POWER"), XVST.mainres.GetString("function.Mathematic.summary.POWER"), cat, False))
                    ' PRODUCT passes True, while POWER just above and QUOTIENT just below pass
                    ' False. Each of these three flags is set only by its own line.
                    list.Add(New FormulaFunction("PRODUCT", XVST.mainres.GetString("function.Mathematic.syntax.PRODUCT"), XVST.mainres.GetString("function.Mathematic.summary.PRODUCT"), cat, True))
                    list.Add(New FormulaFunction("QUOTIENT", XVST.mainres.GetString("function.Mathematic.syntax.QUOTIENT"), XVST.mainres.GetString("function.Mathematic.summary.QUOTIENT"), cat, False))
                    list.Add(New FormulaFunction("RADIANS", XVST.mainres.GetString("function.Mathematic.syntax.RADIANS"), XVST.mainres.GetString("function.Mathematic.summary.RADIANS"), cat, False))
                    list.Add(New FormulaFunction("RAND", XVST.mainres.GetString("function.Mathematic.syntax.RAND"), XVST.mainres.GetString("function.Mathematic.summary.RAND"), cat, False))
                    list.Add(New FormulaFunction("RANDBETWEEN", XVST.mainres.GetString("function.Mathematic.syntax.RANDBETWEEN"), XVST.mainres.GetString("function.Mathematic.summary.RANDBETWEEN"), cat, False))
                    list.Add(New FormulaFunction("ROMAN", XVST.mainres.GetString("function.Mathematic.syntax.ROMAN"), XVST.mainres.GetString("function.Mathematic.summary.ROMAN"), cat, False))
                    list.Add(New FormulaFunction("ROUND", XVST.mainres.GetString("function.Mathematic.syntax.ROUND"), XVST.mainres.GetString("function.Mathematic.summary.ROUND"), cat, False))
                    list.Add(New FormulaFunction("ROUNDDOWN", XVST.mainres.GetString("function.Mathematic.syntax.ROUNDDOWN"), XVST.mainres.GetString("function.Mathematic.summary.ROUNDDOWN"), cat, False))
                    list.Add(New FormulaFunction("ROUNDUP", XVST.mainres.GetString("function.Mathematic.syntax.ROUNDUP"), XVST.mainres.GetString("function.Mathematic.summary.ROUNDUP"), cat, False))
                    list.Add(New FormulaFunction("SERIESSUM", XVST.mainres.GetString("function.Mathematic.syntax.SERIESSUM"), XVST.mainres.GetString("function.Mathematic.summary.SERIESSUM"), cat, False))
                    list.Add(New FormulaFunction("SIGN", XVST.mainres.GetString("function.Mathematic.syntax.SIGN"), XVST.mainres.GetString("function.Mathematic.summary.SIGN"), cat, False))
                    list.Add(New FormulaFunction("SIN", XVST.mainres.GetString("function.Mathematic.syntax.SIN"), XVST.mainres.GetString("function.Mathematic.summary.SIN"), cat, False))
                    list.Add(New FormulaFunction("SINH", XVST.mainres.GetString("function.Mathematic.syntax.SINH"), XVST.mainres.GetString("function.Mathematic.summary.SINH"), cat, False))
                    list.Add(New FormulaFunction("SQRT", XVST.mainres.GetString("function.Mathematic.syntax.SQRT"), XVST.mainres.GetString("function.Mathematic.summary.SQRT"), cat, False))
                    list.Add(New FormulaFunction("SQRTPI", XVST.mainres.GetString("function.Mathematic.syntax.SQRTPI"), XVST.mainres.GetString("function.Mathematic.summary.SQRTPI"), cat, False))
                    ' SUBTOTAL starts a run of eight consecutive True entries that ends at
                    ' SUMXMY2. TAN, right after that run, goes back to False, so a new entry
                    ' inserted inside or next to the run still needs its own value chosen.
                    list.Add(New FormulaFunction("SUBTOTAL", XVST.mainres.GetString("function.Mathematic.syntax.SUBTOTAL"), XVST.mainres.GetString("function.Mathematic.summary.SUBTOTAL"), cat, True))
                    list.Add(New FormulaFunction("SUM", XVST.mainres.GetString("function.Mathematic.syntax.SUM"), XVST.mainres.GetString("function.Mathematic.summary.SUM"), cat, True))
                    list.Add(New FormulaFunction("SUMIF", XVST.mainres.GetString("function.Mathematic.syntax.SUMIF"), XVST.mainres.GetString("function.Mathematic.summary.SUMIF"), cat, True))
                    list.Add(New FormulaFunction("SUMPRODUCT", XVST.mainres.GetString("function.Mathematic.syntax.SUMPRODUCT"), XVST.mainres.GetString("function.Mathematic.summary.SUMPRODUCT"), cat, True))
                    list.Add(New FormulaFunction("SUMSQ", XVST.mainres.GetString("function.Mathematic.syntax.SUMSQ"), XVST.mainres.GetString("function.Mathematic.summary.SUMSQ"), cat, True))
                    list.Add(New FormulaFunction("SUMX2MY2", XVST.mainres.GetString("function.Mathematic.syntax.SUMX2MY2"), XVST.mainres.GetString("function.Mathematic.summary.SUMX2MY2"), cat, True))
                    list.Add(New FormulaFunction("SUMX2PY2", XVST.mainres.GetString("function.Mathematic.syntax.SUMX2PY2"), XVST.mainres.GetString("function.Mathematic.summary.SUMX2PY2"), cat, True))
                    list.Add(New FormulaFunction("SUMXMY2", XVST.mainres.GetString("function.Mathematic.syntax.SUMXMY2"), XVST.mainres.GetString("function.Mathematic.summary.SUMXMY2"), cat, True))
                    list.Add(New FormulaFunction("TAN", XVST.mainres.GetString("function.Mathematic.syntax.TAN"), XVST.mainres.GetString("function.Mathematic.summary.TAN"), cat, False))
                    list.Add(New FormulaFunction("TANH", XVST.mainres.GetString("function.Mathematic.syntax.TANH"), XVST.mainres.GetString("function.Mathematic.summary.TANH"), cat, False))
                    ' TRUNC is the 60th and last Mathematic entry. After it, the case ends and
                    ' control goes to the shared sort.
                    list.Add(New FormulaFunction("TRUNC", XVST.mainres.GetString("function.Mathematic.syntax.TRUNC"), XVST.mainres.GetString("function.Mathematic.summary.TRUNC"), cat, False))
                ' Entries here read keys under function.Statistic and store Statistic as their
                ' category. This case holds 78 entries, 43 passing True and 35 passing False. That
                ' is the largest case and the one with the most True items.
                Case FunctionType.Statistic
                    ' Within Statistic the flag is mixed: AVEDEV, AVERAGE and AVERAGEA pass True,
                    ' while the distribution entries that follow, such as BETADIST and BINOMDIST,
                    ' pass False. Check the neighbouring entries before adding a new one.
                    list.Add(New FormulaFunction("AVEDEV", XVST.mainres.GetString("function.Statistic.syntax.AVEDEV"), XVST.mainres.GetString("function.Statistic.summary.AVEDEV"), cat, True))
                    list.Add(New FormulaFunction("AVERAGE", XVST.mainres.GetString("function.Statistic.syntax.AVERAGE"), XVST.mainres.GetString("function.Statistic.summary.AVERAGE"), cat, True))
                    list.Add(New FormulaFunction("AVERAGEA", XVST.mainres.GetString("function.Statistic.syntax.AVERAGEA"), XVST.mainres.GetString("function.Statistic.summary.AVERAGEA"), cat, True))
                    list.Add(New FormulaFunction("BETADIST", XVST.mainres.GetString("function.Statistic.syntax.BETADIST"), XVST.mainres.GetString("function.Statistic.summary.BETADIST"), cat, False))
                    list.Add(New FormulaFunction("BETAINV", XVST.mainres.GetString("function.Statistic.syntax.BETAINV"), XVST.mainres.GetString("function.Statistic.summary.BETAINV"), cat, False))
                    list.Add(New FormulaFunction("BINOMDIST", XVST.mainres.GetString("function.Statistic.syntax.BINOMDIST"), XVST.mainres.GetString("function.Statistic.summary.BINOMDIST"), cat, False))
                    list.Add(New FormulaFunction("CHIDIST", XVST.mainres.GetString("function.Statistic.syntax.CHIDIST"), XVST.mainres.GetString("function.Statistic.summary.CHIDIST"), cat, False))
                    list.Add(New FormulaFunction("CHIINV", XVST.mainres.GetString("function.Statistic.syntax.CHIINV"), XVST.mainres.GetString("function.Statistic.summary.CHIINV"), cat, False))
                    list.Add(New FormulaFunction("CHITEST", XVST.mainres.GetString("function.Statistic.syntax.CHITEST"), XVST.mainres.GetString("function.Statistic.summary.CHITEST"), cat, True))
                    list.Add(New FormulaFunction("CONFIDENCE", XVST.mainres.GetString("function.Statistic.syntax.CONFIDENCE"), XVST.mainres.GetString("function.Statistic.summary.CONFIDENCE"), cat, False))
                    list.Add(New FormulaFunction("CORREL", XVST.mainres.GetString("function.Statistic.syntax.CORREL"), XVST.mainres.GetString("function.Statistic.summary.CORREL"), cat, True))
                    list.Add(New FormulaFunction("COVAR", XVST.mainres.GetString("function.Statistic.syntax.COVAR"), XVST.mainres.GetString("function.Statistic.summary.COVAR"), cat, True))
                    ' COUNT and COUNTA are grouped under Statistic, COUNTIF under Mathematic, and
                    ' COUNTBLANK under Information. These four names with a shared stem are
                    ' therefore spread over three cases, and each reads its keys under its own
                    ' case's prefix.
                    list.Add(New FormulaFunction("COUNT", XVST.mainres.GetString("function.Statistic.syntax.COUNT"), XVST.mainres.GetString("function.Statistic.summary.COUNT"), cat, True))
                    list.Add(New FormulaFunction("COUNTA", XVST.mainres.GetString("function.Statistic.syntax.COUNTA"), XVST.mainres.GetString("function.Statistic.summary.COUNTA"), cat, True))
                    list.Add(New FormulaFunction("CRITBINOM", XVST.mainres.GetString("function.Statistic.syntax.CRITBINOM"), XVST.mainres.GetString("function.Statistic.summary.CRITBINOM"), cat, False))
                    list.Add(New FormulaFunction("DEVSQ", XVST.mainres.GetString("function.Statistic.syntax.DEVSQ"), XVST.mainres.GetString("function.Statistic.summary.DEVSQ"), cat, True))
                    list.Add(New FormulaFunction("EXPONDIST", XVST.mainres.GetString("function.Statistic.syntax.EXPONDIST"), XVST.mainres.GetString("function.Statistic.summary.EXPONDIST"), cat, False))
                    list.Add(New FormulaFunction("FDIST", XVST.mainres.GetString("function.Statistic.syntax.FDIST"), XVST.mainres.GetString("function.Statistic.summary.FDIST"), cat, False))
                    list.Add(New FormulaFunction("FINV", XVST.mainres.GetString("function.Statistic.syntax.FINV"), XVST.mainres.GetString("function.Statistic.summary.FINV"), cat, False))
                    list.Add(New FormulaFunction("FISHER", XVST.mainres.GetString("function.Statistic.syntax.FISHER"), XVST.mainres.GetString("function.Statistic.summary.FISHER"), cat, False))
                    list.Add(New FormulaFunction("FISHERINV", XVST.mainres.GetString("function.Statistic.syntax.FISHERINV"), XVST.mainres.GetString("function.Statistic.summary.FISHERINV"), cat, False))
                    list.Add(New FormulaFunction("FORECAST", XVST.mainres.GetString("function.Statistic.syntax.FORECAST"), XVST.mainres.GetString("function.Statistic.summary.FORECAST"), cat, True))
                    list.Add(New FormulaFunction("FREQUENCY", XVST.mainres.GetString("function.Statistic.syntax.FREQUENCY"), XVST.mainres.GetString("function.Statistic.summary.FREQUENCY"), cat, False))
                    list.Add(New FormulaFunction("FTEST", XVST.mainres.GetString("function.Statistic.syntax.FTEST"), XVST.mainres.GetString("function.Statistic.summary.FTEST"), cat, True))
                    list.Add(New FormulaFunction("GAMMADIST", XVST.mainres.GetString("function.Statistic.syntax.GAMMADIST"), XVST.mainres.GetString("function.Statistic.summary.GAMMADIST"), cat, False))
                    list.Add(New FormulaFunction("GAMMAINV", XVST.mainres.GetString("function.Statistic.syntax.GAMMAINV"), XVST.mainres.GetString("function.Statistic.summary.GAMMAINV"), cat, False))
                    list.Add(New FormulaFunction("GAMMALN", XVST.mainres.GetString("function.Statistic.syntax.GAMMALN"), XVST.mainres.GetString("function.Statistic.summary.GAMMALN"), cat, False))
                    list.Add(New FormulaFunction("GEOMEAN", XVST.mainres.GetString("function.Statistic.syntax.GEOMEAN"), XVST.mainres.GetString("function.Statistic.summary.GEOMEAN"), cat, True))
                    list.Add(New FormulaFunction("GROWTH", XVST.mainres.GetString("function.Statistic.syntax.GROWTH"), XVST.mainres.GetString("function.Statistic.summary.GROWTH"), cat, False))
                    list.Add(New FormulaFunction("HARMEAN", XVST.mainres.GetString("function.Statistic.syntax.HARMEAN"), XVST.mainres.GetString("function.Statistic.summary.HARMEAN"), cat, True))
                    list.Add(New FormulaFunction("HYPGEOMDIST", XVST.mainres.GetString("function.Statistic.syntax.HYPGEOMDIST"), XVST.mainres.GetString("function.Statistic.summary.HYPGEOMDIST"), cat, False))
                    list.Add(New FormulaFunction("INTERCEPT", XVST.mainres.GetString("function.Statistic.syntax.INTERCEPT"), XVST.mainres.GetString("function.Statistic.summary.INTERCEPT"), cat, True))
                    list.Add(New FormulaFunction("KURT", XVST.mainres.GetString("function.Statistic.syntax.KURT"), XVST.mainres.GetString("function.Statistic.summary.KURT"), cat, True))
                    list.Add(New FormulaFunction("LARGE", XVST.mainres.GetString("function.Statistic.syntax.LARGE"), XVST.mainres.GetString("function.Statistic.summary.LARGE"), cat, True))
                    ' LINEST, LOGEST, TREND and GROWTH pass False, while SLOPE, INTERCEPT, RSQ and
                    ' STEYX in the same case pass True. Each value is written on its own line and
                    ' none follows from another.
                    list.Add(New FormulaFunction("LINEST", XVST.mainres.GetString("function.Statistic.syntax.LINEST"), XVST.mainres.GetString("function.Statistic.summary.LINEST"), cat, False))
                    list.Add(New FormulaFunction("LOGEST", XVST.mainres.GetString("function.Statistic.syntax.LOGEST"), XVST.mainres.GetString("function.Statistic.summary.LOGEST"), cat, False))
                    list.Add(New FormulaFunction("LOGINV", XVST.mainres.GetString("function.Statistic.syntax.LOGINV"), XVST.mainres.GetString("function.Statistic.summary.LOGINV"), cat, False))
                    list.Add(New FormulaFunction("LOGNORMDIST", XVST.mainres.GetString("function.Statistic.syntax.LOGNORMDIST"), XVST.mainres.GetString("function.Statistic.summary.LOGNORMDIST"), cat, False))
                    list.Add(New FormulaFunction("MAX", XVST.mainres.GetString("function.Statistic.syntax.MAX"), XVST.mainres.GetString("function.Statistic.summary.MAX"), cat, True))
                    list.Add(New FormulaFunction("MAXA", XVST.mainres.GetString("function.Statistic.syntax.MAXA"), XVST.mainres.GetString("function.Statistic.summary.MAXA"), cat, True))
                    list.Add(New FormulaFunction("MEDIAN", XVST.mainres.GetString("function.Statistic.syntax.MEDIAN"), XVST.mainres.GetString("function.Statistic.summary.MEDIAN"), cat, True))
                    list.Add(New FormulaFunction("MIN", XVST.mainres.GetString("function.Statistic.syntax.MIN"), XVST.mainres.GetString("function.Statistic.summary.MIN"), cat, True))
                    list.Add(New FormulaFunction("MINA", XVST.mainres.GetString("function.Statistic.syntax.MINA"), XVST.mainres.GetString("function.Statistic.summary.MINA"), cat, True))
                    list.Add(New FormulaFunction("MODE", XVST.mainres.GetString("function.Statistic.syntax.MODE"), XVST.mainres.GetString("function.Statistic.summary.MODE"), cat, True))
                    list.Add(New FormulaFunction("NEGBINOMDIST", XVST.mainres.GetString("function.Statistic.syntax.NEGBINOMDIST"), XVST.mainres.GetString("function.Statistic.summary.NEGBINOMDIST"), cat, False))
                    list.Add(New FormulaFunction("NORMDIST", XVST.mainres.GetString("function.Statistic.syntax.NORMDIST"), XVST.mainres.GetString("function.Statistic.summary.NORMDIST"), cat, False))
                    list.Add(New FormulaFunction("NORMINV", XVST.mainres.GetString("function.Statistic.syntax.NORMINV"), XVST.mainres.GetString("function.Statistic.summary.NORMINV"), cat, False))
                    list.Add(New FormulaFunction("NORMSDIST", XVST.mainres.GetString("function.Statistic.syntax.NORMSDIST"), XVST.mainres.GetString("function.Statistic.summary.NORMSDIST"), cat, False))
                    list.Add(New FormulaFunction("NORMSINV", XVST.mainres.GetString("function.Statistic.syntax.NORMSINV"), XVST.mainres.GetString("function.Statistic.summary.NORMSINV"), cat, False))
                    list.Add(New FormulaFunction("PEARSON", XVST.mainres.GetString("function.Statistic.syntax.PEARSON"), XVST.mainres.GetString("function.Statistic.summary.PEARSON"), cat, True))
                    list.Add(New FormulaFunction("PERCENTILE", XVST.mainres.GetString("function.Statistic.syntax.PERCENTILE"), XVST.mainres.GetString("function.Statistic.summary.PERCENTILE"), cat, True))
                    list.Add(New FormulaFunction("PERCENTRANK", XVST.mainres.GetString("function.Statistic.syntax.PERCENTRANK"), XVST.mainres.GetString("function.Statistic.summary.PERCENTRANK"), cat, True))
                    list.Add(New FormulaFunction("PERMUT", XVST.mainres.GetString("function.Statistic.syntax.PERMUT"), XVST.mainres.GetString("function.Statistic.summary.PERMUT"), cat, False))
                    list.Add(New FormulaFunction("POISSON", XVST.mainres.GetString("function.Statistic.syntax.POISSON"), XVST.mainres.GetString("function.Statistic.summary.POISSON"), cat, False))
                    list.Add(New FormulaFunction("PROB", XVST.mainres.GetString("function.Statistic.syntax.PROB"), XVST.mainres.GetString("function.Statistic.summary.PROB"), cat, True))
                    list.Add(New FormulaFunction("QUARTILE", XVST.mainres.GetString("function.Statistic.syntax.QUARTILE"), XVST.mainres.GetString("function.Statistic.summary.QUARTILE"), cat, True))
                    list.Add(New FormulaFunction("RANK", XVST.mainres.GetString("function.Statistic.syntax.RANK"), XVST.mainres.GetString("function.Statistic.summary.RANK"), cat, True))
                    list.Add(New FormulaFunction("RSQ", XVST.mainres.GetString("function.Statistic.syntax.RSQ"), XVST.mainres.GetString("function.Statistic.summary.RSQ"), cat, True))
                    ' SKEW passes False and KURT above passes True. As with every flag in this
                    ' method, each is a literal on its own line, so changing one leaves the other
                    ' as it is.
                    list.Add(New FormulaFunction("SKEW", XVST.mainres.GetString("function.Statistic.syntax.SKEW"), XVST.mainres.GetString("function.Statistic.summary.SKEW"), cat, False))
                    list.Add(New FormulaFunction("SLOPE", XVST.mainres.GetString("function.Statistic.syntax.SLOPE"), XVST.mainres.GetString("function.Statistic.summary.SLOPE"), cat, True))
                    list.Add(New FormulaFunction("SMALL", XVST.mainres.GetString("function.Statistic.syntax.SMALL"), XVST.mainres.GetString("function.Statistic.summary.SMALL"), cat, True))
                    list.Add(New FormulaFunction("STANDARDIZE", XVST.mainres.GetString("function.Statistic.syntax.STANDARDIZE"), XVST.mainres.GetString("function.Statistic.summary.STANDARDIZE"), cat, False))
                    list.Add(New FormulaFunction("STDEV", XVST.mainres.GetString("function.Statistic.syntax.STDEV"), XVST.mainres.GetString("function.Statistic.summary.STDEV"), cat, True))
                    list.Add(New FormulaFunction("STDEVA", XVST.mainres.GetString("function.Statistic.syntax.STDEVA"), XVST.mainres.GetString("function.Statistic.summary.STDEVA"), cat, True))
                    list.Add(New FormulaFunction("STDEVP", XVST.mainres.GetString("function.Statistic.syntax.STDEVP"), XVST.mainres.GetString("function.Statistic.summary.STDEVP"), cat, True))
                    list.Add(New FormulaFunction("STDEVPA", XVST.mainres.GetString("function.Statistic.syntax.STDEVPA"), XVST.mainres.GetString("function.Statistic.summary.STDEVPA"), cat, True))
                    list.Add(New FormulaFunction("STEYX", XVST.mainres.GetString("function.Statistic.syntax.STEYX"), XVST.mainres.GetString("function.Statistic.summary.STEYX"), cat, True))
                    list.Add(New FormulaFunction("TDIST", XVST.mainres.GetString("function.Statistic.syntax.TDIST"), XVST.mainres.GetString("function.Statistic.summary.TDIST"), cat, False))
                    list.Add(New FormulaFunction("TINV", XVST.mainres.GetString("function.Statistic.syntax.TINV"), XVST.mainres.GetString("function.Statistic.summary.TINV"), cat, False))
                    list.Add(New FormulaFunction("TREND", XVST.mainres.GetString("function.Statistic.syntax.TREND"), XVST.mainres.GetString("function.Statistic.summary.TREND"), cat, False))
                    list.Add(New FormulaFunction("TRIMMEAN", XVST.mainres.GetString("function.Statistic.syntax.TRIMMEAN"), XVST.mainres.GetString("function.Statistic.summary.TRIMMEAN"), cat, True))
                    list.Add(New FormulaFunction("TTEST", XVST.mainres.GetString("function.Statistic.syntax.TTEST"), XVST.mainres.GetString("function.Statistic.summary.TTEST"), cat, True))
                    list.Add(New FormulaFunction("VAR", XVST.mainres.GetString("function.Statistic.syntax.VAR"), XVST.mainres.GetString("function.Statistic.summary.VAR"), cat, True))
                    list.Add(New FormulaFunction("VARA", XVST.mainres.GetString("function.Statistic.syntax.VARA"), XVST.mainres.GetString("function.Statistic.summary.VARA"), cat, True))
                    ' VARPA is added before VARP, the reverse of the STDEVP then STDEVPA order
                    ' above. Both pass True, and the comparer, not this placement, decides their
                    ' order in the returned list.
                    list.Add(New FormulaFunction("VARPA", XVST.mainres.GetString("function.Statistic.syntax.VARPA"), XVST.mainres.GetString("function.Statistic.summary.VARPA"), cat, True))
                    list.Add(New FormulaFunction("VARP", XVST.mainres.GetString("function.Statistic.syntax.VARP"), XVST.mainres.GetString("function.Statistic.summary.VARP"), cat, True))
                    list.Add(New FormulaFunction("WEIBULL", XVST.mainres.GetString("function.Statistic.syntax.WEIBULL"), XVST.mainres.GetString("function.Statistic.summary.WEIBULL"), cat, False))
                    ' ZTEST is the 78th and last Statistic entry, and it passes True. After it,
                    ' control goes to the sort, which here orders the largest single-category list
                    ' this method builds.
                    list.Add(New FormulaFunction("ZTEST", XVST.mainres.GetString("function.Statistic.syntax.ZTEST"), XVST.mainres.GetString("function.Statistic.summary.ZTEST"), cat, True))
                ' Entries here read keys under function.Text and store Text as their category. All
                ' 21 Text entries pass False, so a direct Text call returns a list in which that
                ' flag is False on every item.
                Case FunctionType.Text
                    list.Add(New FormulaFunction("CHAR", XVST.mainres.GetString("function.Text.syntax.CHAR"), XVST.mainres.GetString("function.Text.summary.CHAR"), cat, False))
                    list.Add(New FormulaFunction("CLEAN", XVST.mainres.GetString("function.Text.syntax.CLEAN"), XVST.mainres.GetString("function.Text.summary.CLEAN"), cat, False))
                    list.Add(New FormulaFunction("CODE", XVST.mainres.GetString("function.Text.syntax.CODE"), XVST.mainres.GetString("function.Text.summary.CODE"), cat, False))
                    list.Add(New FormulaFunction("CONCATENATE", XVST.mainres.GetString("function.Text.syntax.CONCATENATE"), XVST.mainres.GetString("function.Text.summary.CONCATENATE"), cat, False))
                    ' This DOLLAR entry uses the function.Text keys, while the Financial one uses
                    ' function.Financial keys. Changing the text for one leaves the other as it
                    ' was.
                    list.Add(New FormulaFunction("DOLLAR", XVST.mainres.GetString("function.Text.syntax.DOLLAR"), XVST.mainres.GetString("function.Text.summary.DOLLAR"), cat, False))
                    list.Add(New FormulaFunction("EXACT", XVST.mainres.GetString("function.Text.syntax.EXACT"), XVST.mainres.GetString("function.Text.summary.EXACT"), cat, False))
                    list.Add(New FormulaFunction("FIND", XVST.mainres.GetString("function.Text.syntax.FIND"), XVST.mainres.GetString("function.Text.summary.FIND"), cat, False))
                    list.Add(New FormulaFunction("FIXED", XVST.mainres.GetString("function.Text.syntax.FIXED"), XVST.mainres.GetString("function.Text.summary.FIXED"), cat, False))
                    list.Add(New FormulaFunction("LEFT", XVST.mainres.GetString("function.Text.syntax.LEFT"), XVST.mainres.GetString("function.Text.summary.LEFT"), cat, False))
                    list.Add(New FormulaFunction("LEN", XVST.mainres.GetString("function.Text.syntax.LEN"), XVST.mainres.GetString("function.Text.summary.LEN"), cat, False))
                    list.Add(New FormulaFunction("LOWER", XVST.mainres.GetString("function.Text.syntax.LOWER"), XVST.mainres.GetString("function.Text.summary.LOWER"), cat, False))
                    list.Add(New FormulaFunction("MID", XVST.mainres.GetString("function.Text.syntax.MID"), XVST.mainres.GetString("function.Text.summary.MID"), cat, False))
                    list.Add(New FormulaFunction("PROPER", XVST.mainres.GetString("function.Text.syntax.PROPER"), XVST.mainres.GetString("function.Text.summary.PROPER"), cat, False))
                    list.Add(New FormulaFunction("REPLACE", XVST.mainres.GetString("function.Text.syntax.REPLACE"), XVST.mainres.GetString("function.Text.summary.REPLACE"), cat, False))
                    list.Add(New FormulaFunction("REPT", XVST.mainres.GetString("function.Text.syntax.REPT"), XVST.mainres.GetString("function.Text.summary.REPT"), cat, False))
                    list.Add(New FormulaFunction("RIGHT", XVST.mainres.GetString("function.Text.syntax.RIGHT"), XVST.mainres.GetString("function.Text.summary.RIGHT"), cat, False))
                    list.Add(New FormulaFunction("SUBSTITUTE", XVST.mainres.GetString("function.Text.syntax.SUBSTITUTE"), XVST.mainres.GetString("function.Text.summary.SUBSTITUTE"), cat, False))
                    ' T passes False and reads function.Text keys. It is a separate entry from
                    ' TRIM and TYPE, even though they start with the same letter, since each line
                    ' reads keys that end in its full name.
                    list.Add(New FormulaFunction("T", XVST.mainres.GetString("function.Text.syntax.T"), XVST.mainres.GetString("function.Text.summary.T"), cat, False))
                    list.Add(New FormulaFunction("TRIM", XVST.mainres.GetString("function.Text.syntax.TRIM"), XVST.mainres.GetString("function.Text.summary.TRIM"), cat, False))
                    list.Add(New FormulaFunction("UPPER", XVST.mainres.GetString("function.Text.syntax.UPPER"), XVST.mainres.GetString("function.Text.summary.UPPER"), cat, False))
                    ' VALUE is the last entry of the last case. After it, the Select Case ends,
                    ' and every path reaches the shared sort: each category case, the All branch,
                    ' and a value with no matching case, which brings an empty list.
                    list.Add(New FormulaFunction("VALUE", XVST.mainres.GetString("function.Text.syntax.VALUE"), XVST.mainres.GetString("function.Text.summary.VALUE"), cat, False))
            End Select
            ' This sort alone sets the order the caller sees. The order of the Add calls above
            ' never reaches the caller, so an entry can be placed anywhere inside its case.
            ' ArrayList.Sort is not a stable sort. Entries that FormulaFunctionComparer reports as
            ' equal may come back in either order, and that holds on every call, including each
            ' recursive one made for All.
            list.Sort(New FormulaFunctionComparer)
            ' ArrayList holds items as Object, so callers cast each item back to FormulaFunction.
            ' Every item added on any path in this function is a FormulaFunction.
            Return list
        End Function

    End Class


End Module
