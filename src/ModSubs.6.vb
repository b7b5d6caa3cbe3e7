' Reads eleven reference tables from the database named by FullNameOfDocDirOthS into module-level
' parallel arrays, then fills fixed band and mode lists and tilde-delimited code strings. Each
' table goes through one cycle: set SqlString, call CreateConnectionToDb, check
' DbDataReader.HasRows, copy each row into the slot given by that table's counter, then close the
' reader and close and dispose DbConnection before the next table reuses those shared objects. The
' last step copies the Field Day sections read from MapDataForFdUsVeMaps, so that table must be
' loaded first. Any failure jumps to a single Catch, and every later table stays unloaded.
Option Compare Text
Option Explicit On
Partial Module ModSubs

    ''' <summary>
    ''' Takes no arguments and returns nothing. Its results are the module-level arrays, their
    ''' Num... counters and the strings set below, so callers read those after it returns. During
    ''' each read loop a record counter serves as the next free slot, and when the loop ends it
    ''' equals the row count. For example, a table of 3 rows writes slots 0, 1 and 2 and leaves the
    ''' counter at 3. Nothing here checks a counter against its array's bounds, so a row past the
    ''' last slot raises an exception, which the Catch reports with that exception's own message.
    ''' </summary>
    Public Sub FillStateNameEtcArrays()
        ' IxS is the index for the blanking loop at the start and for the section copy at the end.
        Dim IxS As Integer
        ' InvalidMsg stays empty unless a table check fails. The Catch shows it in place of the
        ' exception's text, so it must be set before each deliberate Throw.
        Dim InvalidMsg As String

        InvalidMsg = ""

        Try

            '~~~~~~~~~~~~~~~~~~
            'Fill the Arr_Ast... arrays, which contain the ARRL SECTIONs as of Sept 2017.
            'These are the sections on the ARRL Section maps.

            For IxS = 0 To 99
                ' Only the section code and name arrays are blanked, and only slots 0 through 99.
                ' The state code and county arrays keep what they held until the read loop
                ' overwrites them row by row.
                Arr_Ast_ArrlSectionCode(IxS) = ""
                Arr_Ast_ArrlSectionName(IxS) = ""
            Next IxS
            ' The counter is reset before reading, so a second call writes from slot 0 again
            ' rather than appending after the previous load.
            NumArrAstRecords = 0

            ' SqlString is shared module state, and each section overwrites it just before its own
            ' CreateConnectionToDb call.
            SqlString = "SELECT * FROM ArrlSectionTable "
            ' After this call the code reads rows from the shared DbDataReader and later closes
            ' the shared DbConnection. The same "read" and "N" arguments are passed for every
            ' table in this routine.
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            ' An empty table counts as a failure. HasRows is False, and the routine stops here
            ' with the message below instead of carrying on with a zero count.
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Arrl-Section) table."
                ' This bare exception carries only a generic message, which the Catch replaces
                ' with InvalidMsg.
                Throw New Exception
            End If

            ' Read returns False after the last row, so the loop fills exactly one slot per row in
            ' all four parallel arrays.
            Do While DbDataReader.Read
                ' Codes are trimmed and upper-cased, so " oh" is stored as "OH". Names are only
                ' trimmed and keep their case. A database null becomes an empty string through
                ' ToString.
                Arr_Ast_StateCode(NumArrAstRecords) = DbDataReader(
                "StateCode").ToString.ToUpper.Trim
                Arr_Ast_County(NumArrAstRecords) = DbDataReader(
            "County").ToString.Trim
                Arr_Ast_ArrlSectionCode(NumArrAstRecords) = DbDataReader(
            "ArrlSectionCode").ToString.ToUpper.Trim
                Dim Lstr As String = DbDataReader(
            "ArrlSectionName").ToString.Trim
                ' A single Replace pass only halves runs of spaces. "A  B" with two spaces becomes
                ' "A B", but "A    B" with four spaces becomes "A  B" with two.
                Lstr = Lstr.Replace("  ", " ") 'Just in case.
                Arr_Ast_ArrlSectionName(NumArrAstRecords) = Lstr
                NumArrAstRecords += 1
            Loop

            ' The reader is closed before the connection, and the connection is then disposed.
            ' Both are released before the next CreateConnectionToDb call assigns new objects to
            ' the same shared variables.
            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~
            'Fill the ARR_Dpt... arrays, which contain the CallPrefix and DxccPrefix.
            'The plan here is to give LogPro a list of "normal" calls and the Dxcc-Prefixes
            'they go with (as contained in the ICL database).

            SqlString = "SELECT * FROM DxccPrfxTable "
            ' Each row gives one CallPrefix and its DxccPrefix at the same index, and both are
            ' trimmed and upper-cased.
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Dxcc-Prefix) table."
                Throw New Exception
            End If

            ' These arrays are not blanked first, unlike the section arrays above. Slots beyond
            ' the new count keep any values left by an earlier call.
            NumArrDptRecords = 0
            Do While DbDataReader.Read
                Arr_dpt_DxccPrefix(NumArrDptRecords) = DbDataReader(
                "DxccPrefix").ToString.ToUpper.Trim
                Arr_dpt_CallPrefix(NumArrDptRecords) = DbDataReader(
                "CallPrefix").ToString.ToUpper.Trim
                NumArrDptRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~
            'Fill the Arr_It... arrays, which contain the Iota-Codes as of 2/17/2017.

            SqlString = "SELECT * FROM IotaTable "
            ' Island codes are trimmed and upper-cased. Island names are only trimmed, so their
            ' case comes straight from the table.
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Iota) table."
                Throw New Exception
            End If

            NumArrItRecords = 0
            Do While DbDataReader.Read
                Arr_It_IotaCode(NumArrItRecords) = DbDataReader(
                "IotaCode").ToString.ToUpper.Trim
                Arr_It_IotaIslandName(NumArrItRecords) = DbDataReader(
                "IotaIslandName").ToString.Trim  'Might change
                NumArrItRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~~
            'Fill the Arr_Md4dm... arrays, which contain the Lat-Long reference points for
            'those states on the Digital-Maps.  Most of the Digital-Maps use the National 
            'Atlas US Map, so their reference points are nearly identically.

            SqlString = "SELECT * FROM MapDataForDxMaps "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Map-Data-For-Dx-Maps) Table."
                Throw New Exception
            End If

            NumArrMd4dmRecords = 0
            Do While DbDataReader.Read

                ' Pixel positions (the RdYPix and RdXPix columns) are kept as the trimmed text
                ' read from the table, not converted to numbers. The red-dot codes, paint codes
                ' and DXCC prefix are upper-cased.
                Arr_Md4dm_WorldCountryMapName(NumArrMd4dmRecords) = DbDataReader(
                "WorldCountryMapName").ToString.Trim
                Arr_Md4dm_WorldMapRedDotCode(NumArrMd4dmRecords) = DbDataReader(
                "WorldMapRedDotCode").ToString.ToUpper.Trim
                Arr_Md4dm_WorldMapDxccPrefix(NumArrMd4dmRecords) = DbDataReader(
                "WorldMapDxccPrefix").ToString.ToUpper.Trim
                Arr_Md4dm_WorldMapRdYPix(NumArrMd4dmRecords) = DbDataReader(
                "WorldMapRdYPix").ToString.Trim
                Arr_Md4dm_WorldMapRdXPix(NumArrMd4dmRecords) = DbDataReader(
                "WorldMapRdXPix").ToString.Trim
                Arr_Md4dm_WorldMapPaintCode(NumArrMd4dmRecords) = DbDataReader(
                "WorldMapPaintCode").ToString.ToUpper.Trim
                Arr_Md4dm_CntryMapRedDotCode(NumArrMd4dmRecords) = DbDataReader(
                "CntryMapRedDotCode").ToString.ToUpper.Trim
                Arr_Md4dm_CntryMapRdYPix(NumArrMd4dmRecords) = DbDataReader(
                "CntryMapRdYPix").ToString.Trim
                Arr_Md4dm_CntryMapRdXPix(NumArrMd4dmRecords) = DbDataReader(
                "CntryMapRdXPix").ToString.Trim
                Arr_Md4dm_CntryMapPaintCode(NumArrMd4dmRecords) = DbDataReader(
                "CntryMapPaintCode").ToString.ToUpper.Trim

                ' The Fd world-map values sit in their own arrays beside the plain world-map ones,
                ' at the same row index.
                Arr_Md4dm_FdWorldMapPaintCode(NumArrMd4dmRecords) = DbDataReader(
                "FdWorldMapPaintCode").ToString.ToUpper.Trim
                Arr_Md4dm_FdWorldMapRdYPix(NumArrMd4dmRecords) = DbDataReader(
                "FdWorldMapRdYPix").ToString.Trim
                Arr_Md4dm_FdWorldMapRdXPix(NumArrMd4dmRecords) = DbDataReader(
                "FdWorldMapRdXPix").ToString.Trim

                NumArrMd4dmRecords += 1

            Loop
            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~
            'Fill the Arr_Md4fduvm... arrays, which contain the Lat-Long reference points for
            'those states on the Digital-Maps.  Most of the Digital-Maps use the National 
            'Atlas US Map, so their reference points are nearly identically.

            SqlString = "SELECT * FROM MapDataForFdUsVeMaps "
            ' These rows are the Field Day section list. At the end of the routine they are copied
            ' to Arr_Arrl_Sec_Code and Arr_Arrl_Sec_Name, and this counter is raised by two.
            ' NumArrMd4fduvmRecords therefore ends two above the number of rows read here.
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Map-Data-For-Fd-UsVe-Maps) Table."
                Throw New Exception
            End If

            NumArrMd4fduvmRecords = 0
            Do While DbDataReader.Read
                Arr_Md4fduvm_ArrlSectionCode(NumArrMd4fduvmRecords) = DbDataReader(
                "ArrlSectionCode").ToString.ToUpper.Trim
                Dim Lstr As String = DbDataReader(
                "ArrlSectionName").ToString.Trim
                Lstr = Lstr.Replace("  ", " ") 'Just in case.
                Arr_Md4fduvm_ArrlSectionName(NumArrMd4fduvmRecords) = Lstr
                Arr_Md4fduvm_UsVeMapRdYPix(NumArrMd4fduvmRecords) = DbDataReader(
                "UsVeMapRdYPix").ToString.Trim
                Arr_Md4fduvm_UsVeMapRdXPix(NumArrMd4fduvmRecords) = DbDataReader(
                "UsVeMapRdXPix").ToString.Trim
                NumArrMd4fduvmRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~
            'Fill the Arr_Md4sm... arrays, which contain the Lat-Long reference points for
            'those states on the Digital-Maps.  Most of the Digital-Maps use the National 
            'Atlas US Map, so their reference points are nearly identically.

            SqlString = "SELECT * FROM MapDataForUsStatesMaps "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Map-Data-For-Us-State-Maps) Table."
                Throw New Exception
            End If

            NumArrMd4smRecords = 0
            Do While DbDataReader.Read
                ' For one state map, the name, the four edge latitudes and longitudes, and the
                ' four matching pixel values all share the row index, and all are stored as
                ' trimmed text.
                Arr_Md4sm_UsMapStateCode(NumArrMd4smRecords) = DbDataReader(
                "UsMapStateCode").ToString.ToUpper.Trim
                Arr_Md4sm_UsMapStateName(NumArrMd4smRecords) = DbDataReader(
                "UsMapStateName").ToString.Trim
                Arr_Md4sm_UsMapRdYpix(NumArrMd4smRecords) = DbDataReader(
                "UsMapRdYpix").ToString.Trim
                Arr_Md4sm_UsMapRdXpix(NumArrMd4smRecords) = DbDataReader(
                "UsMapRdXpix").ToString.Trim
                Arr_Md4sm_StateMapName(NumArrMd4smRecords) = DbDataReader(
                "StateMapName").ToString.Trim
                Arr_Md4sm_StateMapLatAtTop(NumArrMd4smRecords) = DbDataReader(
                "StateMapLatAtTop").ToString.Trim
                Arr_Md4sm_StateMapLatAtBot(NumArrMd4smRecords) = DbDataReader(
                "StateMapLatAtBot").ToString.Trim
                Arr_Md4sm_StateMapLongAtLeft(NumArrMd4smRecords) = DbDataReader(
                "StateMapLongAtLeft").ToString.Trim
                Arr_Md4sm_StateMapLongAtRight(NumArrMd4smRecords) =
                DbDataReader("StateMapLongAtRight").ToString.Trim
                Arr_Md4sm_StateMapYpixAtTop(NumArrMd4smRecords) = DbDataReader(
                "StateMapYpixAtTop").ToString.Trim
                Arr_Md4sm_StateMapYpixAtBot(NumArrMd4smRecords) = DbDataReader(
                "StateMapYpixAtBot").ToString.Trim
                Arr_Md4sm_StateMapXpixAtLeft(NumArrMd4smRecords) = DbDataReader(
                "StateMapXpixAtLeft").ToString.Trim
                Arr_Md4sm_StateMapXpixAtRight(NumArrMd4smRecords) = DbDataReader(
                "StateMapXpixAtRight").ToString.Trim
                NumArrMd4smRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~~
            'Fill the Arr_Md4vesm... arrays, which contain the Lat-Long reference points for
            'those provinces (states) on the Digital-Maps.  The Digital-Maps use a "home-made"
            'map that has unique reference points.

            SqlString = "SELECT * FROM MapDataForVeStatesMaps "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Map-Data-For-Ve-State-Maps) Table."
                Throw New Exception
            End If

            NumArrMd4vesmRecords = 0
            Do While DbDataReader.Read
                ' The column names here carry a Ve prefix, such as VeStateMapName, while some
                ' target arrays drop it, such as Arr_Md4vesm_StateMapName. A renamed column must
                ' therefore be changed in the quoted string, not in the array name.
                Arr_Md4vesm_VeMapStateCode(NumArrMd4vesmRecords) = DbDataReader(
            "VeMapStateCode").ToString.ToUpper.Trim
                Arr_Md4vesm_VeMapStateName(NumArrMd4vesmRecords) = DbDataReader(
            "VeMapStateName").ToString.Trim
                Arr_Md4vesm_VeMapRdYpix(NumArrMd4vesmRecords) = DbDataReader(
            "VeMapRdYpix").ToString.Trim
                Arr_Md4vesm_VeMapRdXpix(NumArrMd4vesmRecords) = DbDataReader(
            "VeMapRdXpix").ToString.Trim
                Arr_Md4vesm_StateMapName(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapName").ToString.Trim
                Arr_Md4vesm_StateMapLatAtTop(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapLatAtTop").ToString.Trim
                Arr_Md4vesm_StateMapLatAtBot(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapLatAtBot").ToString.Trim
                Arr_Md4vesm_StateMapLongAtLeft(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapLongAtLeft").ToString.Trim
                Arr_Md4vesm_StateMapLongAtRight(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapLongAtRight").ToString.Trim
                Arr_Md4vesm_StateMapYpixAtTop(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapYpixAtTop").ToString.Trim
                Arr_Md4vesm_StateMapYpixAtBot(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapYpixAtBot").ToString.Trim
                Arr_Md4vesm_StateMapXpixAtLeft(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapXpixAtLeft").ToString.Trim
                Arr_Md4vesm_StateMapXpixAtRight(NumArrMd4vesmRecords) = DbDataReader(
            "VeStateMapXpixAtRight").ToString.Trim
                NumArrMd4vesmRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~~
            'Fill the ICL Database arrays for the Stuff-Vs-Country table.

            SqlString = "SELECT * FROM StuffVsCountryTable "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Stuff-Vs-Country) table."
                Throw New Exception
            End If

            NumArrSvctRecords = 0
            Do While DbDataReader.Read

                Arr_Svct_DxccPrefix(NumArrSvctRecords) = DbDataReader(
                "DxccPrefix").ToString.ToUpper.Trim
                ' Lstring is reused for the country name and then for latitude and longitude, and
                ' it is reassigned before each use.
                Dim Lstring As String = DbDataReader(
            "Country").ToString.Trim

                Lstring = Lstring.Replace("  ", " ") 'Just in case.
                Arr_Svct_Country(NumArrSvctRecords) = Lstring
                Arr_Svct_Continent(NumArrSvctRecords) = DbDataReader(
            "Continent").ToString.Trim
                ' ArrlCountryNumber goes through ToString alone, with no Trim, so any spaces
                ' around it in the table are kept.
                Arr_Svct_ArrlCountryNumber(NumArrSvctRecords) = DbDataReader(
            "ArrlCountryNumber").ToString
                Arr_Svct_LotwCountryName(NumArrSvctRecords) = DbDataReader(
            "LotwCountryName").ToString.Trim 'Used with CQP
                Arr_Svct_ItuZone(NumArrSvctRecords) = DbDataReader(
            "ItuZone").ToString.Trim
                Arr_Svct_CqWazZone(NumArrSvctRecords) = DbDataReader(
            "CqWazZone").ToString.Trim
                Arr_Svct_TimeDiffItToGmt(NumArrSvctRecords) = DbDataReader(
            "TimeDiffItToGmt").ToString.Trim
                Lstring = DbDataReader(
            "Latitude").ToString.Trim
                ' The "Lat" or "Long" tag tells ValidateLatLong which coordinate it receives. The
                ' array gets Lstring as it stands after that call.
                ValidateLatLong("Lat", Lstring)
                Arr_Svct_Latitude(NumArrSvctRecords) = Lstring
                Lstring = DbDataReader(
            "Longitude").ToString.Trim
                ValidateLatLong("Long", Lstring)
                Arr_Svct_Longitude(NumArrSvctRecords) = Lstring
                Arr_Svct_ThirdPartyYn(NumArrSvctRecords) = DbDataReader(
            "ThirdPartyYn").ToString.Trim
                Arr_Svct_NumHams(NumArrSvctRecords) = DbDataReader(
            "NumHams").ToString.Trim
                Arr_Svct_GovernedBy(NumArrSvctRecords) = DbDataReader(
            "GovernedBy").ToString.Trim
                Arr_Svct_Capital(NumArrSvctRecords) = DbDataReader(
            "Capital").ToString.Trim
                NumArrSvctRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~~
            'Fill the ICL Database arrays for the Stuff-Vs-State table.

            SqlString = "SELECT * FROM StuffVsStateTable "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Stuff-Vs-State) table."
                Throw New Exception
            End If

            NumArrSvstRecords = 0
            Do While DbDataReader.Read
                Arr_Svst_StateCode(NumArrSvstRecords) = DbDataReader(
                "StateCode").ToString.ToUpper.Trim
                Dim Lstring As String = DbDataReader(
                "StateName").ToString.Trim

                Lstring = Lstring.Replace("  ", " ") 'Just in case
                Arr_Svst_StateName(NumArrSvstRecords) = Lstring
                Arr_Svst_Capital(NumArrSvstRecords) = DbDataReader(
                "Capital").ToString.Trim
                Arr_Svst_Country(NumArrSvstRecords) = DbDataReader(
                "Country").ToString.Trim
                Arr_Svst_Continent(NumArrSvstRecords) = DbDataReader(
                "Continent").ToString.Trim
                ' The DXCC prefix is upper-cased and trimmed here, just as in the country table,
                ' so both sets of arrays hold prefixes in the same form.
                Arr_Svst_DxccPrefix(NumArrSvstRecords) = DbDataReader(
                "DxccPrefix").ToString.ToUpper.Trim
                Arr_Svst_ItuZone(NumArrSvstRecords) = DbDataReader(
                "ItuZone").ToString.Trim
                Arr_Svst_CqWazZone(NumArrSvstRecords) = DbDataReader(
                "CqWazZone").ToString.Trim
                Arr_Svst_TimeDiffItToGmt(NumArrSvstRecords) = DbDataReader(
                "TimeDiffItToGmt").ToString.Trim
                Lstring = DbDataReader(
                "Latitude").ToString.Trim
                ValidateLatLong("Lat", Lstring)
                Arr_Svst_Latitude(NumArrSvstRecords) = Lstring
                Lstring = DbDataReader(
                "Longitude").ToString.Trim
                ValidateLatLong("Long", Lstring)
                Arr_Svst_Longitude(NumArrSvstRecords) = Lstring
                Arr_Svst_NumHams(NumArrSvstRecords) = DbDataReader(
                "NumHams").ToString.Trim
                NumArrSvstRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~~
            'Fill the ICL Database arrays for the Us-ZipCode table.

            SqlString = "SELECT * FROM UsZipCodeTable "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Us-ZipCode) table."
                Throw New Exception
            End If

            NumArrUzctRecords = 0
            Do While DbDataReader.Read
                ' US zip codes are trimmed but not upper-cased. The Canadian codes below also go
                ' through ToUpper.
                Arr_Uzct_ZipCode(NumArrUzctRecords) = DbDataReader(
                "ZipCode").ToString.Trim
                Arr_Uzct_County(NumArrUzctRecords) = DbDataReader(
                "County").ToString.Trim
                Arr_Uzct_StateCode(NumArrUzctRecords) = DbDataReader(
                "StateCode").ToString.ToUpper.Trim
                Dim Lstring As String = DbDataReader(
                "Latitude").ToString.Trim
                ValidateLatLong("Lat", Lstring)
                Arr_Uzct_Latitude(NumArrUzctRecords) = Lstring
                Lstring = DbDataReader(
                "Longitude").ToString.Trim
                ValidateLatLong("Long", Lstring)
                Arr_Uzct_Longitude(NumArrUzctRecords) = Lstring
                NumArrUzctRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~~
            'Fill the ICL Database arrays for the Ve-ZipCode table.

            SqlString = "SELECT * FROM VeZipCodeTable "
            CreateConnectionToDb(FullNameOfDocDirOthS, SqlString, "read", "N")
            If Not DbDataReader.HasRows Then
                InvalidMsg = "Could not find the (Canadian-ZipCode) table."
                Throw New Exception
            End If

            NumArrVzctRecords = 0
            Do While DbDataReader.Read
                ' Postal codes are upper-cased as well as trimmed, so a table value such as "k1a"
                ' is stored as "K1A".
                Arr_Vzct_ZipCode(NumArrVzctRecords) = DbDataReader(
                "ZipCode").ToString.ToUpper.Trim
                Arr_Vzct_StateCode(NumArrVzctRecords) = DbDataReader(
                "StateCode").ToString.ToUpper.Trim
                Dim Lstring As String = DbDataReader(
                "Latitude").ToString.Trim
                ValidateLatLong("Lat", Lstring)
                Arr_Vzct_Latitude(NumArrVzctRecords) = Lstring
                Lstring = DbDataReader(
                "Longitude").ToString.Trim
                ValidateLatLong("Long", Lstring)
                Arr_Vzct_Longitude(NumArrVzctRecords) = Lstring
                NumArrVzctRecords += 1
            Loop

            If Not DbDataReader.IsClosed Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

            '~~~~~~~~~~~~~~~~~
            'Fill Arr_Band... when adding or changing bands, do the following in order:
            '(0) change the 'NN' below
            '(1) lower common data window (bechole we will be adding/inserting a band)
            '(2) lower the log section of the LogsMain data window
            '(3) lower the form_load event     
            '(4) modify  band_validated event
            '(5) Modify sorts in modbandstuf.vb
            '(6) Modify qsos_ancestor_form_load in qsosancestor.frm
            '(7) Consider Summary stats in matters.frm .. perhaps also 'qso occurs w/bnd'
            NumberOfBands = 19 '(normally 19)
            ' The three band arrays run in parallel. At each index, ArrBandsLong holds the long
            ' label, ArrBands the short label and ArrBandCharts the chart image file name. For
            ' example, index 14 holds "1.25 m (220)", "1.25 m" and "Bc125.jpg". NumberOfBands is
            ' 19 because slots 0 through 18 are filled, so a new band needs all three arrays set
            ' at its index and the count raised.
            ArrBandsLong(0) = "2200 meters"
            ArrBands(0) = "2200 m"
            ArrBandCharts(0) = "Bc2200.jpg"
            ArrBandsLong(1) = "630 meters"
            ArrBands(1) = "630 m"
            ArrBandCharts(1) = "Bc630.jpg"
            ArrBandsLong(2) = "160 meters"
            ArrBands(2) = "160 m"
            ArrBandCharts(2) = "Bc160.jpg"
            ArrBandsLong(3) = "80 meters"
            ArrBands(3) = "80 m"
            ArrBandCharts(3) = "Bc80.jpg"
            ArrBandsLong(4) = "60 meters"
            ArrBands(4) = "60 m"
            ArrBandCharts(4) = "Bc60.jpg"
            ArrBandsLong(5) = "40 meters"
            ArrBands(5) = "40 m"
            ArrBandCharts(5) = "Bc40.jpg"
            ArrBandsLong(6) = "30 meters"
            ArrBands(6) = "30 m"
            ArrBandCharts(6) = "Bc30.jpg"
            ArrBandsLong(7) = "20 meters"
            ArrBands(7) = "20 m"
            ArrBandCharts(7) = "Bc20.jpg"
            ArrBandsLong(8) = "17 meters"
            ArrBands(8) = "17 m"
            ArrBandCharts(8) = "Bc17.jpg"
            ArrBandsLong(9) = "15 meters"
            ArrBands(9) = "15 m"
            ArrBandCharts(9) = "Bc15.jpg"
            ArrBandsLong(10) = "12 meters"
            ArrBands(10) = "12 m"
            ArrBandCharts(10) = "Bc12.jpg"
            ArrBandsLong(11) = "10 meters"
            ArrBands(11) = "10 m"
            ArrBandCharts(11) = "Bc10.jpg"
            ArrBandsLong(12) = "6 meters"
            ArrBands(12) = "6 m"
            ArrBandCharts(12) = "Bc6.jpg"
            ArrBandsLong(13) = "2 meters"
            ArrBands(13) = "2 m"
            ArrBandCharts(13) = "Bc2.jpg"
            ArrBandsLong(14) = "1.25 m (220)"
            ArrBands(14) = "1.25 m"
            ArrBandCharts(14) = "Bc125.jpg"
            ArrBandsLong(15) = "70 cm (440)"
            ArrBands(15) = "70 cm"
            ArrBandCharts(15) = "Bc70.jpg"
            ArrBandsLong(16) = "33 cm (900)"
            ArrBands(16) = "33 cm"
            ArrBandCharts(16) = "Bc33.jpg"
            ArrBandsLong(17) = "23 cm (1240)"
            ArrBands(17) = "23 cm"
            ArrBandCharts(17) = "Bc23.jpg"
            ' Bands run from the longest wavelength at index 0 down to the shortest at index 17,
            ' with "other" last at 18.
            ArrBandsLong(18) = "other"
            ArrBands(18) = "other"
            ArrBandCharts(18) = "BcOth.jpg"

            ' The Field Day list is a 12-entry subset of the main list, in slots 0 through 11. It
            ' leaves out 2200 m, 630 m, 60 m, 30 m, 17 m, 12 m and "other". For each band, its
            ' short label and chart file name match the main arrays' text, for example "20 m" and
            ' "Bc20.jpg".
            FdNumFdBands = 12 '(normally 12)
            FdArrOfFdBands(0) = "160 m"
            FdArrOfFdBandCharts(0) = "Bc160.jpg"
            FdArrOfFdBands(1) = "80 m"
            FdArrOfFdBandCharts(1) = "Bc80.jpg"
            FdArrOfFdBands(2) = "40 m"
            FdArrOfFdBandCharts(2) = "Bc40.jpg"
            FdArrOfFdBands(3) = "20 m"
            FdArrOfFdBandCharts(3) = "Bc20.jpg"
            FdArrOfFdBands(4) = "15 m"
            FdArrOfFdBandCharts(4) = "Bc15.jpg"
            FdArrOfFdBands(5) = "10 m"
            FdArrOfFdBandCharts(5) = "Bc10.jpg"
            FdArrOfFdBands(6) = "6 m"
            FdArrOfFdBandCharts(6) = "Bc6.jpg"
            FdArrOfFdBands(7) = "2 m"
            FdArrOfFdBandCharts(7) = "Bc2.jpg"
            FdArrOfFdBands(8) = "1.25 m"
            FdArrOfFdBandCharts(8) = "Bc125.jpg"
            FdArrOfFdBands(9) = "70 cm"
            FdArrOfFdBandCharts(9) = "Bc70.jpg"
            FdArrOfFdBands(10) = "33 cm"
            FdArrOfFdBandCharts(10) = "Bc33.jpg"
            FdArrOfFdBands(11) = "23 cm"
            FdArrOfFdBandCharts(11) = "Bc23.jpg"

            ' The long labels are filled in a separate block but use the same indices as
            ' FdArrOfFdBands above. Index 8, for example, pairs "1.25 m" with "1.25 m (220)".
            FdArrOfFdBandsLong(0) = "160 meters"
            FdArrOfFdBandsLong(1) = "80 meters"
            FdArrOfFdBandsLong(2) = "40 meters"
            FdArrOfFdBandsLong(3) = "20 meters"
            FdArrOfFdBandsLong(4) = "15 meters"
            FdArrOfFdBandsLong(5) = "10 meters"
            FdArrOfFdBandsLong(6) = "6 meters"
            FdArrOfFdBandsLong(7) = "2 meters"
            FdArrOfFdBandsLong(8) = "1.25 m (220)"
            FdArrOfFdBandsLong(9) = "70 cm (440)"
            FdArrOfFdBandsLong(10) = "33 cm (900)"
            FdArrOfFdBandsLong(11) = "23 cm (1240)"

            '~~~~~~~~~~~~~~~~~~
            'Fill ArrModes()... when adding or deleting Modes, do the 
            'following in order:
            '(0) Change next line
            '(1) Modify mode validated

            NumberOfModes = 29 '(normally 29)

            ' NumberOfModes is 29 because slots 0 through 28 are filled. Slots 0 through 4 hold
            ' phone, cw, digital, rtty and video, and slots 5 through 27 run alphabetically from
            ' am to sstv. "other" is last at 28, and every entry is lower-case.
            ArrModes(0) = "phone"
            ArrModes(1) = "cw"
            ArrModes(2) = "digital"
            ArrModes(3) = "rtty"
            ArrModes(4) = "video"
            ArrModes(5) = "am"
            ArrModes(6) = "amtor"
            ArrModes(7) = "atv"
            ArrModes(8) = "data"
            ArrModes(9) = "dmr"
            ArrModes(10) = "dstar"
            ArrModes(11) = "echolink"
            ArrModes(12) = "eme"
            ArrModes(13) = "fm"
            ArrModes(14) = "fsk31"
            ArrModes(15) = "fsk441"
            ArrModes(16) = "ft4"
            ArrModes(17) = "ft8"
            ArrModes(18) = "image"
            ArrModes(19) = "irlp"
            ArrModes(20) = "jt65"
            ArrModes(21) = "jt6m"
            ArrModes(22) = "mt63"
            ArrModes(23) = "packet"
            ArrModes(24) = "pactor"
            ArrModes(25) = "psk31"
            ArrModes(26) = "psk63"
            ArrModes(27) = "sstv"
            ArrModes(28) = "other"

            '~~~~~~~~~~~~~~~~~~~~~
            'Fill the Modes array...
            'Note: Rtty is Digital in FD.

            FdNumFdModes = 3
            ' Only slots 0 through 2 are filled, matching FdNumFdModes = 3. They are the first
            ' three entries of ArrModes, in the same order, so rtty has no slot of its own here.
            FdArrOfFdModes(0) = "phone"
            FdArrOfFdModes(1) = "cw"
            FdArrOfFdModes(2) = "digital"

            '~~~~~~~~~~~~~~~~~~
            'Make some super-strings to define Summary stuff...

            WasStates = "AL~AK~AZ~AR~CA~CO~CT~DC~DE~" +
                        "FL~GA~HI~ID~IL~IN~IA~KS~KY~" +
                        "LA~ME~MD~MA~MI~MN~MS~MO~MT~" +
                        "NE~NV~NH~NJ~NM~NY~NC~ND~" +
                        "OH~OK~OR~PA~RI~SC~SD~TN~" +
                        "TX~UT~VT~VA~WA~WV~WI~WY~"
            ' VeStates holds 13 codes, and WasStates above holds 51 codes, including DC. Neither
            ' has a leading tilde, so its first code has nothing before it, and each code is
            ' followed by ~.
            VeStates = "AB~BC~MB~NB~NL~NS~" +
                        "NT~NU~ON~PE~QC~SK~YT~"
            ' DxIslands starts and ends with ~, so every entry sits between two tildes. Some
            ' entries contain a space and a parenthesised suffix, such as "3D2 (CR)", so the
            ' tilde, not the space, is what separates entries.
            DxIslands = "~1S~3B6~3B8~3B9~3C0~3D2 (CR)~3D2 (FI)~" +
                         "3D2 (RI)~3Y (BI)~3Y (PI)~5W~8Q~9H~9Y~" +
                         "A3~ANT~BS7~BV9P~C2~CE0 (EI)~CE0 (JFI)~" +
                         "CE0 (SF/SA)~CT3~CU~CY0~CY9~D4~D6~E5 (NCI)~" +
                         "E5 (SCI)~E6~EA6~EA8~FH~FK (CI)~FK (NCI)~" +
                         "FO (AI)~FO (CI)~FO (FP)~FO (MI)~FP~FR~" +
                         "FT (AI/SPI)~FT (CI)~FT (GI)~FT (JDN/EI)~" +
                         "FT (KI)~FT (TI)~FW~GD~GJ~GU~H4~H40~HC8~" +
                         "HK0 (MI)~HK0 (SAI/PI)~JD1 (MTI)~JD1 (OI)~" +
                         "JW~JX~KH0~KH1~KH2~KH3~KH4~KH5~KH7K~" +
                         "KH8 (AS)~KH8 (SI)~KH9~OJ0~OY~P4~PJ2~" +
                         "PJ4~PP0F~PP0S~PP0T~R1 (FJL)~S7~S9~SV5~" +
                         "T2~T30~T31~T32~T33~T8~TI9~V6~V7~VK0 (HI)~" +
                         "VK0 (MI)~VK9C~VK9L~VK9M~VK9N~VK9W~VK9X~" +
                         "VP6 (DI)~VP6 (PI)~VP8 (FI)~VP8 (SGI)~" +
                         "VP8 (SOI)~VP8 (SSAI)~VP8 (SSHI)~VP9~" +
                         "VQ9~VU4~VU7~XA4~YJ~ZD7~ZD8~ZD9~ZK3~" +
                         "ZL7~ZL8~ZL9~ZS8~"

            'NB: Update the fd_USstates array in sec_Prompt36's btnok_Click event when 
            'the ARRL Field Day section list changes.

            FieldDaySectionsForUs = "~AK~AL~AR~AZ~CO~CT~DE~EB~EMA~ENY~EPA~EWA~" +
                        "GA~IA~ID~IL~IN~KS~KY~LA~LAX~MDC~ME~MI~MN~" +
                        "MO~MS~MT~NC~ND~NE~NFL~NH~NLI~NM~NNJ~NNY~NTX~" +
                        "NV~OH~OK~OR~ORG~PAC~PR~RI~SB~SC~SCV~SD~SDG~" +
                        "SF~SFL~SJV~SNJ~STX~SV~TN~UT~VA~VI~VT~WCF~" +
                        "WI~WMA~WNY~WPA~WTX~WV~WWA~WY~"

            ' In these tilde-wrapped strings, a code wrapped in tildes matches only a whole entry.
            ' "~ONE~" is found here, but "~ON~" is not, because ON occurs only inside ONE, ONN and
            ' ONS. This list includes MAR and DX, the same two codes appended to Arr_Arrl_Sec_Code
            ' at the end of the routine.
            FieldDaySectionsForVe = "~AB~BC~GH~MAR~MB~NB~NL~NS~NT~NU~" +
                        "ONE~ONN~ONS~" +
                        "PE~QC~SK~YT~DX~"

            ' The painting strings equal the Field Day strings with two codes removed from each:
            ' PR and VI from the US one, and MAR and DX from the Canadian one below.
            FdUsSectsForPaintingStates = "~AK~AL~AR~AZ~CO~CT~DE~EB~EMA~ENY~EPA~EWA~" +
                        "GA~IA~ID~IL~IN~KS~KY~LA~LAX~MDC~ME~MI~MN~" +
                        "MO~MS~MT~NC~ND~NE~NFL~NH~NLI~NM~NNJ~NNY~NTX~" +
                        "NV~OH~OK~OR~ORG~PAC~RI~SB~SC~SCV~SD~SDG~" +
                        "SF~SFL~SJV~SNJ~STX~SV~TN~UT~VA~VT~WCF~" +
                        "WI~WMA~WNY~WPA~WTX~WV~WWA~WY~"

            FdVeSectsForPaintingStates = "~AB~BC~GH~MB~NB~NL~NS~NT~NU~" +
                        "ONE~ONN~ONS~" +
                        "PE~QC~SK~YT~"

            '~~~~~~~~~~~~~~~~~
            'Fill the Arr_Arrl_Sec_... arrays...

            For IxS = 0 To NumArrMd4fduvmRecords - 1
                ' This copies slots 0 through NumArrMd4fduvmRecords - 1. If that table had no
                ' rows, its HasRows check would already have ended the routine, so at least one
                ' section is always copied.
                Arr_Arrl_Sec_Code(IxS) = Arr_Md4fduvm_ArrlSectionCode(IxS)
                Arr_Arrl_Sec_Name(IxS) = Arr_Md4fduvm_ArrlSectionName(IxS)
            Next

            'Add 2 more (for the FD Db ...
            'Note .. in the DB used for LogPro, .. see demo-FD stuff for pertinent code & data design.'
            Arr_Arrl_Sec_Code(NumArrMd4fduvmRecords) = "MAR"
            ' MAR and DX go into the next two free slots after the copied sections. With 80 rows
            ' read, for example, MAR lands at 80 and DX at 81.
            Arr_Arrl_Sec_Name(NumArrMd4fduvmRecords) = "Maritime - (NB)(NS)"
            Arr_Arrl_Sec_Code(NumArrMd4fduvmRecords + 1) = "DX"
            Arr_Arrl_Sec_Name(NumArrMd4fduvmRecords + 1) = "DX"
            ' Raising the counter by two makes it cover the appended entries in Arr_Arrl_Sec_Code
            ' and Arr_Arrl_Sec_Name. The Arr_Md4fduvm arrays get nothing at those two slots here.
            ' With 80 rows the counter ends at 82. A later call resets it to 0 before reading the
            ' table again, so the two are not added twice.
            NumArrMd4fduvmRecords += 2

        Catch ex As Exception
            ' By default the text is the exception's own message, such as an index-out-of-range
            ' text when a row index passes an array's last slot.
            Dim Lstr As String = ex.Message.ToString
            ' InvalidMsg is non-empty only after a failed HasRows check. Table checks therefore
            ' show their table-specific text, and every other exception shows its own message.
            If InvalidMsg <> "" Then Lstr = InvalidMsg
            ' The text is the module and routine name, then a blank line, then the reason.
            MessageBoxText = "ModSubs  ..  Fill-StateName-Etc-Arrays" & vbCrLf &
             vbCrLf & Lstr
            ' No argument is passed. MessageBoxText, set just above, is the only text this Catch
            ' prepares before the call.
            CommonErrorAbortRoutine()
        End Try

    End Sub

End Module
