Imports System.Data.OleDb

Partial Module ModSubs
    ''' <summary>
    ''' These Declare statements carry no Ansi, Unicode or Auto modifier, so the runtime marshals
    ''' every String argument as an ANSI character pointer and the native side must expect 8-bit
    ''' text. Integer is 32 bits in VB.NET, so each ByRef Integer reaches the DLL as a pointer to a
    ''' 32-bit value.
    ''' </summary>
    Declare Sub sGetVersionNr Lib "RacCd32a.dll" (ByRef AVersionNr As Integer)
    ''' <summary>
    ''' AResult and AErrorCode are ByRef, so the library writes its outcome into the caller's own
    ''' variables. Read them only after the call returns.
    ''' </summary>
    Declare Sub sCheckDatabaseFormat Lib "RacCd32a.dll" (ByVal ADriveInfo As String, ByRef AResult As Integer, _
        ByRef AErrorCode As Integer)
    ''' <summary>
    ''' The outcome comes back through the ByRef AErrorCode, while ACall and AInfo go in ByVal, so
    ''' the ANSI marshaling rule above applies to all three String arguments.
    ''' </summary>
    Declare Sub sGetCallInfo Lib "RacCd32a.dll" (ByVal ADriveInfo As String, _
        ByVal ACall As String, ByVal AInfo As String, ByRef AErrorCode As Integer)
    ''' <summary>
    ''' Unlike the RacCd32a calls, this one reports through its Integer return value rather than
    ''' through a ByRef error code.
    ''' </summary>
    Declare Function LookupCallSign Lib "HamCal32.dll" (ByVal Path As String, ByVal CallSign As String, _
        ByVal Length As Integer, ByVal Buffer As String) As Integer

    ''' <summary>
    ''' Members of a Module are Shared, so one copy exists for the whole process and a value set by
    ''' one form is what every other form reads next. String fields here start as Nothing, not "". A
    ''' VB comparison treats Nothing = "" as True, but calling .Length or .Trim on a field that was
    ''' never assigned throws NullReferenceException.
    ''' </summary>
    Public A3p2ConvertableLogExists As String
    ''' <summary>
    ''' The value is held as String rather than Boolean, so every reader must compare against the
    ''' same spelling the writer used. Under the default Option Compare Binary, "Y" and "y" are
    ''' different values.
    ''' </summary>
    Public AllDocFoldersExist As String
    Public All3p2DocFoldersExist As String
    Public AmtOf4p1DocFileSystem As String
    ''' <summary>
    ''' Integer and Long counters start at 0 and Boolean flags start at False until code assigns
    ''' them, so a zero count cannot tell "none found" apart from "not counted yet".
    ''' </summary>
    Public NumArrAstRecords As Integer
    ''' <summary>
    ''' These counts live for the whole process, so a recount must set the field back to 0 first or
    ''' the new total is added onto the old one.
    ''' </summary>
    Public NumArrDptRecords As Integer
    Public NumArrItRecords As Integer
    Public NumArrMd4dmRecords As Integer
    Public NumArrMd4fduvmRecords As Integer
    Public NumArrMd4smRecords As Integer
    Public NumArrMd4vesmRecords As Integer
    Public NumArrSvctRecords As Integer
    Public NumArrSvstRecords As Integer
    Public NumArrUzctRecords As Integer
    Public NumArrVzctRecords As Integer
    ''' <summary>
    ''' The name is kept as declared. Like its neighbours, it is a plain Integer with nothing here
    ''' tying it to any array length.
    ''' </summary>
    Public NumArrlSectionsWorked As Integer
    Public NumContinentsWorked As Integer
    Public NumCountiesWorked As Integer
    Public NumCountriesWorked As Integer
    Public NumCqWazZonesWorked As Integer
    Public NumGridsWorked As Integer
    Public NumIslandsWorked As Integer
    Public NumItuZonesWorked As Integer
    Public NumPrefixesWorked As Integer
    Public NumRecsSelectedToPrtQslCds As Integer
    Public NumStatesWorked As Integer
    Public NumVeProvsWorked As Integer
    ''' <summary>
    ''' Integer tops out at 2,147,483,647, and one more increment throws OverflowException because
    ''' overflow checking is on by default.
    ''' </summary>
    Public NumQsosWorked As Integer

    ''' <summary>
    ''' This holds text, not an Image, so any form that shows the picture has to load or look it up
    ''' from this string itself.
    ''' </summary>
    Public BlowUpLeftBoxImage As String
    Public BlowUpRightBoxImage As String

    ''' <summary>
    ''' Chr with a constant argument is allowed in a Const, so these are compile-time values.
    ''' CrLf0D0A is Cr0D &amp; Lf0A, the same two characters as vbCrLf.
    ''' </summary>
    Public Const Cr0D As String = Chr(13)
    ''' <summary>
    ''' Lf0A is a single character. Splitting CrLf0D0A-delimited text on it leaves Cr0D at the end
    ''' of each piece: "A" &amp; CrLf0D0A &amp; "B" splits into "A" &amp; Cr0D and "B".
    ''' </summary>
    Public Const Lf0A As String = Chr(10)
    Public Const CrLf0D0A As String = Chr(13) & Chr(10)
    ''' <summary>
    ''' Native code reads an ANSI string up to its first zero byte. Any text containing NUL that
    ''' goes to the Declare calls above arrives cut off at that character.
    ''' </summary>
    Public Const NUL As String = Chr(0)

    ''' <summary>
    ''' The offset is stored as String, so arithmetic needs a conversion. CInt(Nothing) gives 0, but
    ''' CInt of non-numeric text such as "abc" throws InvalidCastException.
    ''' </summary>
    Public CurrentUtcOffset As String
    Public NewTimeOffset As String

    Public CloseFormSelF As String

    ''' <summary>
    ''' One adapter and one table serve every form. Both start as Nothing, so calling Fill before a
    ''' New adapter and table are assigned throws NullReferenceException.
    ''' </summary>
    Public DbDataAdapter As OleDbDataAdapter
    ''' <summary>
    ''' Fill adds rows to a DataTable that already holds some, and updates matching rows only when
    ''' the table has a primary key. A second query therefore mixes with the first unless the table
    ''' is cleared.
    ''' </summary>
    Public DbDataTable As DataTable

    Public DataFromQrzWebSite As String

    ''' <summary>
    ''' These dates are held as text. Comparing two of them with &lt; or &gt; works character by
    ''' character, so only a fixed-width, year-first format sorts in time order.
    ''' </summary>
    Public Date3p2DocDirOthSCreated As String
    Public Date3p2DocDirUcfCbCreated As String
    Public DateOfUsVeCbDb As String
    Public DateOfDxCbDb As String


    Public DefBand As String
    ''' <summary>
    ''' The index and its text are separate fields. Changing one without the other leaves a list
    ''' restored by index showing a different entry than DefBand names. An unset index is 0, the
    ''' first item, not the -1 a WinForms ComboBox uses for no selection.
    ''' </summary>
    Public DefBandIndex As Integer
    Public DefChgUsMapsIndex As Integer
    Public DefChgWoMapsIndex As Integer
    Public DefFreq As String
    Public DefMode As String
    ''' <summary>
    ''' This index pairs with DefMode in the same way DefBandIndex pairs with DefBand.
    ''' </summary>
    Public DefModeIndex As Integer
    Public DefMyLocation As String
    Public DefMyLatitude As String
    Public DefMyLongitude As String
    Public DefMyRig As String
    Public DefMyAntenna As String
    Public DefMyXmtrPower As String
    Public DefMyXmtrQrpYn As String

    Public DiffLogOldPath As String
    Public DiffLogNewPath As String

    Public DispPickMesBoxNumButtons As Integer
    Public DispPickMesBoxTitleBar As String

    Public DocDirDateOfOthS As String
    Public DocDirFor3p2TextFilesExist As String

    Public DxMapDisplayed As String
    Public DxMapToDisplay As String
    ''' <summary>
    ''' Keeping the before and after values side by side lets code tell whether a change happened.
    ''' Both are Nothing until set, and Nothing = Nothing is True, so an unset pair reads as
    ''' unchanged.
    ''' </summary>
    Public DxPrefixAfterChange As String
    Public DxPrefixB4Change As String

    Public EnteredOrSelected As String

    Public FdDefMyClass As String
    Public FdDefMySect As String
    Public FdDefMyReptToHim As String
    Public FdDefGotaOp As String
    Public FdDefSat As String
    Public FdDefNatPow As String
    Public FdDefBand As String
    Public FdDefFreq As String
    Public FdDefMode As String
    ''' <summary>
    ''' These two indexes pair with FdDefBand and FdDefMode under the same rule as DefBandIndex.
    ''' </summary>
    Public FdDefBandIndex As Integer
    Public FdDefModeIndex As Integer
    Public LogDefContestFields As String

    Public FdHisClass As String
    Public FdHisSect As String
    Public FdMyClass As String
    Public FdMySect As String
    Public FdMyReptToHim As String
    Public FdGotaOp As String
    Public FdSat As String
    Public FdNatPow As String
    Public FdBand As String
    Public FdFreq As String
    Public FdMode As String
    Public FdBandIndex As Integer
    Public FdModeIndex As Integer
    Public ContestField As String

    ''' <summary>
    ''' These fields mirror the FdHis and FdMy fields above one for one. Copying one set into the
    ''' other must assign each field, and any field left out keeps its old value.
    ''' </summary>
    Public TempFdHisClass As String
    Public TempFdHisSect As String
    Public TempFdMyClass As String
    Public TempFdMySect As String
    Public TempFdMyReptToHim As String
    Public TempFdGotaOp As String
    Public TempFdSat As String
    Public TempFdNatPow As String
    Public TempFdBand As String
    Public TempFdFreq As String
    Public TempFdMode As String
    Public TempFdBandIndex As Integer
    Public TempFdModeIndex As Integer
    Public FdNumFdBands As Integer
    Public FdNumFdModes As Integer
    ''' <summary>
    ''' This total is a separate field from the three per-kind counts below it, so nothing here
    ''' keeps it equal to their sum.
    ''' </summary>
    Public FdNumWorked As Integer
    Public FdNumPhWorked As Integer
    Public FdNumCwWorked As Integer
    Public FdNumDiWorked As Integer

    Public FdNumWorkedUsSections As Integer
    Public FdNumWorkedVeSections As Integer
    Public FdNumWorkedDxPrefixes As Integer

    Public FdUsMap As String
    Public FdVeMap As String
    Public FdUsSectsForPaintingStates As String
    Public FdVeSectsForPaintingStates As String

    Public FieldDaySectionsForUs As String
    Public FieldDaySectionsForVe As String

    Public FdPsPowSourceGen As Boolean
    Public FdPsPowSourceComm As Boolean
    Public FdPsPowSourceBat As Boolean
    Public FdPsPowSourceSol As Boolean
    ''' <summary>
    ''' This flag pairs with the String FdPsPowSourceOther further down. Clearing one does not touch
    ''' the other.
    ''' </summary>
    Public FdPsPowSourceOtherTf As Boolean
    Public FdPsEducActivity As Boolean
    Public FdPsEmerPow As Boolean
    Public FdPsGotaBonusTf As Boolean
    Public FdPsGotaCoach As Boolean
    Public FdPsInfoBooth As Boolean
    Public FdPsMediaPub As Boolean
    Public FdPsNatPowQsosMade As Boolean
    Public FdPsNtsMesHandled As Boolean
    Public FdPsNtsMesToArrl As Boolean
    Public FdPsSatQsoMade As Boolean
    Public FdPsSetupPublicPlace As Boolean
    Public FdPsSiteVisByElecOff As Boolean
    Public FdPsSiteVisByServAgen As Boolean
    Public FdPsSubmitUsingB4net As Boolean
    Public FdPsW1awFdMes As Boolean
    Public FdPsYouthElemAchieved As Boolean
    ''' <summary>
    ''' These scores and counts are plain Integers with no computation in this module. They hold
    ''' whatever code last assigned and do not follow later changes to the counts they may be built
    ''' from.
    ''' </summary>
    Public FdPsGotaBonusPts As Integer
    Public FdPsNumCwQsos As Integer
    Public FdPsNumDigQsos As Integer
    Public FdPsNumEmerPowXmtrs As Integer
    Public FdPsNumGotaOps As Integer
    Public FdPsNumNatPowQsos As Integer
    Public FdPsNumNtsMesHand As Integer
    Public FdPsNumPart As Integer
    Public FdPsNumXmtrs As Integer
    Public FdPsNumPhQsos As Integer
    Public FdPsNumWorked As Integer
    Public FdPsNumYouthAttend As Integer
    Public FdPsNumYouthMadeCont As Integer
    Public FdPsPowMult As Integer
    ''' <summary>
    ''' This index and FdPsPowMult are stored apart, under the same pairing rule as the other index
    ''' fields.
    ''' </summary>
    Public FdPsPowMultIndex As Integer
    Public FdPsQsoScore As Integer
    Public FdPsTotalBonusPts As Integer
    Public FullNameOfFdUsMap As String
    Public FullNameOfFdVeMap As String
    Public FullNameOfFdWoMap As String
    Public FdPs2ndOper As String
    Public FdPsClubName As String
    Public FdPsEntryClass As String
    Public FdPsEntryClassIndex As Integer
    Public FdPsFldDayCall As String
    Public FdPsGotaOp As String
    Public FdPsGotaStationCall As String
    Public FdPsMyClass As String
    Public FdPsMySect As String
    Public FdPsPowSourceOther As String
    Public FdPsYourCall As String
    Public FdPsYourCsz As String
    Public FdPsYourEmail As String
    Public FdPsYourName As String
    Public FdPsYourStreet As String

    Public FileAfterConvertion As String

    Public FormDetAddOrChg As String
    Public FormSelFldsCalledBy As String
    ''' <summary>
    ''' Form geometry is Integer. Multiplying by ScrWidRatio or ScrHtRatio produces a Single, and
    ''' narrowing back rounds half to even: 2.5 becomes 2 and 3.5 becomes 4.
    ''' </summary>
    Public FormTop As Integer
    Public FormLeft As Integer
    Public FormWidth As Integer
    Public FormHeight As Integer
    Public FormLeftEdge As Integer
    Public FormRightEdge As Integer
    Public FormRowSpace As Integer
    Public FormColSpace As Integer
    ''' <summary>
    ''' ScreenWidth and ScreenHeight are separate from MonitorWidth and MonitorHeight further down,
    ''' and nothing here keeps the two pairs equal.
    ''' </summary>
    Public ScreenWidth As Integer
    Public ScreenHeight As Integer
    ''' <summary>
    ''' Worked example: if the layout was designed for a width of 1024 and the screen is now 1536,
    ''' the ratio is 1.5, and a width of 200 scaled by it becomes 300.
    ''' </summary>
    Public ScrWidRatio As Single 'Current screen width/original screen width
    ''' <summary>
    ''' This is kept separate from ScrWidRatio because width and height can change by different
    ''' factors. For example, 1024x768 to 1536x960 gives 1.5 wide but 1.25 tall.
    ''' </summary>
    Public ScrHtRatio As Single 'Current screen height/original screen height

    Public FormMmLogToLoad As String

    Public FullNameOfNew4p1Log As String 'The name including full path of new V4.1 log
    Public FullNameOfAdiFile As String
    Public FullNameOfAsciiFile As String
    Public FullNameOfDocDirNewDx As String
    Public FullNameOfNextLogToOpen As String
    Public FullNameOfSkelStatDb As String
    Public FullNameOfStatDb As String
    Public FullNameOfTextFileFolder As String
    Public FullNameOfNewUsVeDb As String

    ''' <summary>
    ''' This starts at 0, so before any sort has run it already names the first column.
    ''' </summary>
    Public LastColSorted As Integer
    Public LastLogOpened As String


    Public LogToConvert As String
    Public LogDefPrevDateFmt As String
    Public LogDefMmListBoxColNames As String
    Public LogDefMmListBoxColMaxWids As String
    Public LogDefMmListBoxDbFlds As String
    Public LogDefMmLeftBlowupImage As String
    Public LogDefMmRightBlowupImage As String
    Public LogDefMmTotsByBand As String
    Public LogDefMmTotsByWorC As String
    Public LogDefMmSpotFilter As String
    Public LogDefQslCardFields As String
    Public LogDefRigContFields As String

    Public MapScreenHamsLoc As String
    Public MapToDispOnMapScreen As String
    Public MaxDbFieldValue As String
    Public MessageBoxForm As String
    Public MessageBoxTitleBar As String
    Public MessageBoxTop As Integer
    Public MessageBoxHeight As Integer
    Public MessageBoxLeft As Integer
    Public MessageBoxWidth As Integer
    Public MmDisplayedTimeMm As String
    Public MmWorldMap As String
    ''' <summary>
    ''' VB's / on two Integers returns Double, so 800 / 600 gives 1.333, while \ truncates the same
    ''' pair to 1.
    ''' </summary>
    Public MsContMapOriginalWidth As Integer
    Public MsContMapOriginalHeight As Integer
    Public MonitorWidth As Integer
    Public MonitorHeight As Integer
    Public MyAntenna As String
    Public MyCall As String
    Public MyLatitude As String
    Public MyLongitude As String
    Public MyLocation As String
    Public MyRig As String
    Public MyTimeDiffMeToUtc As String
    Public MyXmtrPower As String
    Public MyXmtrQrpYn As String

    Public NatPowYn As String
    Public NextLogToOpen As String
    Public NumberOfBands As Integer
    Public NumberOfModes As Integer
    Public NumberOfRecordsInLog As Integer
    ''' <summary>
    ''' NumDbRecordsFound is Long while NumberOfRecordsInLog is Integer. Copying a Long above
    ''' 2,147,483,647 into an Integer throws OverflowException, because VB.NET checks integer
    ''' overflow by default.
    ''' </summary>
    Public NumDbRecordsFound As Long
    ''' <summary>
    ''' A progress fraction built as NumRecsConverted / NumRecsToConvert is Double. When
    ''' NumRecsToConvert is 0 it yields NaN (0/0) or Infinity (5/0) rather than throwing.
    ''' </summary>
    Public NumRecsConverted As Integer
    Public NumRecsInDocDirUsVeDb As Long
    Public NumRecsInProgDirUsVeDb As Long
    Public NumRecsToConvert As Integer

    Public OthsDbArraysFilledYn As String
    Public OthDbLastLogOpenedFieldIsBlank As String
    Public OthDbVerDateProgFolder As String

    Public PathOfDocNewDxDir As String
    Public PathToStatDb As String
    ''' <summary>
    ''' These start as Nothing. A comparison with a freshly formatted non-empty string is then
    ''' unequal, so the first check always sees a difference.
    ''' </summary>
    Public PrevDisplayedLocDate As String
    Public PrevDisplayedLocTime As String
    Public PrevDisplayedUtcDate As String
    Public PrevDisplayedUtcTime As String

    Public QrzErrorMessage As String

    Public RacRecFcNameAddr As String
    Public RacRecNameAddrField As String
    Public RebuildDxCbDoneYn As String
    Public RebuildUsVeDoneYn As String
    Public RecNumConverted As Integer
    Public ReturningToFormFdFrom As String
    Public ReturningToFormMmFrom As String
    Public ReturningToFormPrtQFrom As String

    ''' <summary>
    ''' Serial settings are stored as text. Feeding a System.IO.Ports.SerialPort needs BaudRate and
    ''' DataBits converted to Integer, and Parity and StopBits parsed into their enums, for example
    ''' [Enum].Parse(GetType(Parity), "None").
    ''' </summary>
    Public RigContBaudRate As String
    Public RigContCommPort As String
    ''' <summary>
    ''' This stays False until code sets it. It does not by itself say whether a port is open now.
    ''' </summary>
    Public RigContCommPortCreatedOk As Boolean
    Public RigContCommPortSettings As String
    Public RigContDataBits As String
    Public RigContEnabledYn As String
    Public RigContGetFreqComStr As String
    Public RigContGetModeComStr As String
    ''' <summary>
    ''' Integer count that starts at 0. It reads the same whether nothing arrived or nothing has
    ''' been counted yet.
    ''' </summary>
    Public RigContNumBytesRcvdFromRadio As Integer
    Public RigContParity As String
    Public RigContRigAddr As String
    Public RigContRigType As String
    Public RigContStopBits As String

    Public SqlStmtLogFieldValues As String
    ''' <summary>
    ''' An array declared without bounds is Nothing until ReDim or assignment, so reading .Length
    ''' first throws NullReferenceException. ReDim without Preserve discards entries already stored.
    ''' </summary>
    Public SqlStmtLogFieldParams() As String
    Public SqlStmtLogDefFieldValues As String
    Public SqlStmtLogDefSetString As String
    ''' <summary>
    ''' The same Nothing-until-ReDim rule applies here. Any positional pairing between this array
    ''' and SqlStmtLogDefSetString is kept only by the code that fills them.
    ''' </summary>
    Public SqlStmtLogDefSetParams() As String
    Public StatStrStCnty As String
    Public StatStr1010 As String
    Public StatStrItu As String
    Public StatStrArrlSec As String
    Public StatStrGrids As String
    Public StatStrIota As String
    Public StatStrPrfx As String
    Public StatStrFist As String
    Public StatStrQcwa As String
    Public StatStrCqWaz As String
    Public StatStrSota As String
    Public StatStrWac As String
    Public StMapToDisplay As String

    Public DefTimeStOrDst As String
    Public UsStatesWorked As String
    Public VersonOfNextLogToOpen As String
    Public VeStatesWorked As String
    Public WoIslandsWorked As String

    Public WasStates As String
    Public VeStates As String
    Public DxIslands As String

    Public ZoomMapToDispOnMapScreen As String

    Public AcRecValLogNameShortForm As String

    ''' <summary>
    ''' These fields mirror DefBand, DefMode, DefFreq and the DefMy fields name for name. Nothing
    ''' links the two sets, so each value has to be copied across separately.
    ''' </summary>
    Public AcRecValBand As String
    Public AcRecValMode As String
    Public AcRecValFreq As String
    Public AcRecValMyLocation As String
    Public AcRecValMyLatitude As String
    Public AcRecValMyLongitude As String
    Public AcRecValMyTimeDiffMeToUtc As String
    Public AcRecValMyRig As String
    Public AcRecValMyXmtrPower As String
    Public AcRecValMyXmtrQrpYn As String
    Public AcRecValMyAntenna As String

    Public Age As String
    Public ArrlSectCodeXmtrLoc As String
    Public ArrlSectNameXmtrLoc As String
    Public BearingXmtrLoc As String
    Public CapitalXmtrLoc As String
    Public CityHomeLoc As String
    Public CityXmtrLoc As String
    Public ClubTrustee As String
    Public ContestName As String
    Public CountyHomeLoc As String
    Public CountyXmtrLoc As String
    Public CqWazZoneXmtrLoc As String
    Public DateLicensed As String
    Public DateLicExpires As String
    Public DateOfBirth As String
    Public DateQslSentYmd As String
    Public DispDotOnUSorWorldMap As String
    Public DistanceXmtrLoc As String
    Public DupOrNeed As String
    Public DxPedYn As String
    Public EchoLinkYn As String
    Public EmailHomeLoc As String
    Public ExpirationDate As String
    ''' <summary>
    ''' Plain String fields like the rest, Nothing until assigned, with no use shown in this module.
    ''' </summary>
    Public Filler1 As String
    Public Filler2 As String
    Public Filler3 As String
    Public FirstName As String
    Public FistNumber As String
    Public GovernedByXmtrLoc As String
    Public GridXmtrLoc As String

    Public HisClass As String
    Public HowContact As String

    Public IotaCodeXmtrLoc As String
    Public IotaNameXmtrLoc As String
    Public IrlpYn As String
    Public IssueDate As String
    Public ItuZoneXmtrLoc As String

    Public LastName As String
    Public LatitudeXmtrLoc As String
    Public LocalQsoDateYmd As String
    Public LocalQsoTimeHm As String
    Public LogsVerNo As String
    Public LongitudeXmtrLoc As String

    Public MapScreenArrStateMapName As String
    Public MobileYn As String
    Public Mode As String

    Public NameCityStateCntry As String
    Public Notes As String
    Public NumberOfHamsXmtrLoc As String

    Public PhoneHomeLoc As String
    Public PrevCall As String

    Public QcwaNumber As String
    Public QrpYn As String
    Public QslManager As String
    Public QslSentYn As String
    Public QslRcvdYn As String
    Public QslViaBurYn As String
    Public QslViaDirYn As String
    Public QslViaLotwYn As String
    Public QslViaEqslYn As String
    Public QsoBand As String
    ''' <summary>
    ''' This index pairs with QsoBand as DefBandIndex pairs with DefBand. An unset value of 0
    ''' selects the first entry.
    ''' </summary>
    Public QsoBandIndex As Integer
    Public QsoConfRequestedYn As String
    Public QsoConfirmedYn As String
    Public QsoMode As String
    Public QsoModeIndex As Integer

    Public RecInBmaDbYn As String
    Public RecInQrzDbYn As String
    Public RecInRacDbYn As String
    Public ReptHis2me As String
    Public ReptMe2him As String

    Public SatelliteYn As String
    Public SatelliteName As String
    Public SilentKeyYn As String
    Public SotaCodeXmtrLoc As String
    Public SpecEventStYn As String
    Public StateCodeHomeLoc As String
    Public StateCodeXmtrLoc As String
    Public StateNameHomeLoc As String
    Public StateNameXmtrLoc As String
    Public StreetHomeLoc As String

    Public TenTenNumber As String
    Public ThirdPartyYn As String
    Public TimeDiffHimToUtcXmtrLoc As String
    Public TimeDiffHimToMeXmtrLoc As String
    Public TypeStation As String

    Public LogRecKeyYmdHmNnnn As String
    Public UtcQsoDateYmd As String
    Public UtcQsoTimeHm As String

    Public VanityCallYn As String

    Public WebSite As String

    Public YlYn As String
    Public ZipHomeLoc As String

    ''' <summary>
    ''' These Temp fields mirror the QsoBand, QsoMode and index fields above, so the copy rule for
    ''' parallel sets applies.
    ''' </summary>
    Public TempQsoBand As String
    Public TempQsoBandIndex As Integer
    Public TempQsoFreq As String
    Public TempQsoMode As String
    Public TempQsoModeIndex As Integer
    Public LiRecNoKey As Long

    ''' <summary>
    ''' Single holds about seven significant digits. A coordinate of -123.456789 stored here keeps
    ''' only -123.4568, so precision beyond four decimal places on longitudes over 100 is lost.
    ''' </summary>
    Public RealMapXoffset As Single
    Public RealMapYoffset As Single
    ''' <summary>
    ''' These bounds are separate Singles. Any linear scale built from a pair, such as (lat - bot) /
    ''' (top - bot), divides by zero when both ends are equal, and Single arithmetic then gives
    ''' Infinity or NaN rather than an exception.
    ''' </summary>
    Public RealMapScreenStateMapLatAtTop As Single
    Public RealMapScreenStateMapLatAtBot As Single
    Public RealMapScreenStateMapLongAtLeft As Single
    Public RealMapScreenStateMapLongAtRight As Single
    Public RealMapScreenStateMapYtopOfState As Single
    Public RealMapScreenStateMapYbotOfState As Single
    Public RealMapScreenStateMapXleftOfState As Single
    Public RealMapScreenStateMapXrightOfState As Single
    ''' <summary>
    ''' This starts as Nothing. The runtime passes a Nothing String argument to a Declare call as a
    ''' null pointer, not as an empty buffer.
    ''' </summary>
    Public BmaBuffer As String
End Module
