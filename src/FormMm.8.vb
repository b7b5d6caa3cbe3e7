Option Compare Text

Imports System.Data.OleDb
Imports System.IO
Imports Microsoft.VisualBasic
Imports VB = Microsoft.VisualBasic
Imports System.Text

Partial Public Class FormMm
    Inherits System.Windows.Forms.Form

    '««««««««««««««««««««««««««««««««««««««««««««««««««
    Private Sub GetHamsRecFromBmaCbDb(ByVal TheCall As String)

        '' This sub gets his call data from the BMA database of callbook records
        '' then fills in the BmaDbFieldArray with that same data

        Try

            Dim Ctr As Integer
            Dim C As Integer
            Dim C1 As String
            Dim C2 As String
            Dim J As Integer
            Dim K As Integer
            Dim M As Integer
            Dim N As Integer = 0
            Dim Q As String
            Dim Z As String = ""
            Dim V As String = TheCall

            ' Reset first so a "Y" from the previous call sign cannot survive a failed lookup.
            RecInBmaDbYn = "N"
            If TheCall.Length < 3 Then GoTo Bail

            '' Open the BMA database file and lookup the call sign
            '   the call sign search subroutine sets BmaBuffer to "" 
            '   and places the found call record between the field separation
            '   symbols, or leaves BmaBuffer empty if record not found
            BmaBuffer = "".PadRight(1000, Chr(0))
            ' The buffer is preset to 1000 Chr(0) characters and the lookup is given 999 as its
            ' limit. A return value below 5 is treated as no record.
            N = LookupCallSign(PathToBmaDb, V, CInt(BmaBuffer.Length - 1), BmaBuffer)

            '' If BMA record was found, build new BmaDbFieldArray
            If N < 5 Then GoTo Bail
            ' Chr(0) is not whitespace, so Trim leaves the padding in place. The field scan below
            ' stops at it because its code is below 32.
            Z = BmaBuffer.Trim

            ' Clear all 30 slots so fields absent from this record do not keep values from the
            ' last call sign.
            For Ctr = 0 To 29
                BmaDbFieldArray(Ctr) = ""
            Next Ctr

            '' Convert any single and double quote marks to grave marks
            Z = Z.Replace(Chr(39), Chr(96)).Trim
            ' After these two passes no field can hold a single or double quote mark.
            Z = Z.Replace(Chr(34), Chr(96)).Trim
            K = Z.Length  ' K is record length

            ' Each pass maps C to one separator code and stores the result in BmaDbFieldArray(C).
            ' Slots 1 thru 27 are filled here.
            For C = 1 To 27

                '' Get the next ASCII Chr field separator symbol
                '    There are 28 possible database fields numbered 0 thru 27
                '    We are setting up only the first 26 as 1 thru 26

                Q = ""
                If C = 1 Then Q = Chr(181)
                If C = 2 Then Q = Chr(182)
                If C = 3 Then Q = Chr(183)
                If C = 4 Then Q = Chr(184)
                If C = 5 Then Q = Chr(185)
                If C = 6 Then Q = Chr(186)
                If C = 7 Then Q = Chr(187)
                If C = 8 Then Q = Chr(188)
                If C = 9 Then Q = Chr(191)
                If C = 10 Then Q = Chr(192)
                If C = 11 Then Q = Chr(193)
                If C = 12 Then Q = Chr(194)
                If C = 13 Then Q = Chr(195)
                If C = 14 Then Q = Chr(196)
                If C = 15 Then Q = Chr(200)
                If C = 16 Then Q = Chr(201)
                If C = 17 Then Q = Chr(202)
                If C = 18 Then Q = Chr(204)
                If C = 19 Then Q = Chr(207)
                If C = 20 Then Q = Chr(208)
                If C = 21 Then Q = Chr(209)
                If C = 22 Then Q = Chr(210)
                If C = 23 Then Q = Chr(214)
                If C = 24 Then Q = Chr(216)
                If C = 25 Then Q = Chr(218)
                If C = 26 Then Q = Chr(219)
                If C = 27 Then Q = Chr(220)

                '' Extract the field from the record and save it
                C2 = ""
                J = Z.IndexOf(Q)
                ' A field runs from just after its separator up to the first character outside
                ' 32..122. Every separator code is above 122, so the next separator ends the
                ' field. A missing separator, or one in the last position, leaves the field empty.
                If J >= 0 And J <= K - 2 Then
                    For Ctr = J + 1 To K - 1
                        C1 = Z.Substring(Ctr, 1)
                        M = Asc(C1)
                        If M < 32 Or M > 122 Then Exit For
                        C2 = C2 & C1
                    Next Ctr
                End If
                RemoveBadCharsFromRqbRec(C2)
                BmaDbFieldArray(C) = C2.Trim
            Next C

            '' Re-Format certain record fields and lengths

            Q = BmaDbFieldArray(1).ToUpper.Trim
            ' An empty call field falls back to the call sign that was searched for.
            If Q = "" Then Q = TheCall
            BmaDbFieldArray(1) = Q

            Q = BmaDbFieldArray(2).ToUpper.Trim
            BmaDbFieldArray(2) = Q

            Q = BmaDbFieldArray(3).ToUpper.Trim
            BmaDbFieldArray(3) = Q

            ' Capitalization is applied before the cut, so each limit counts the capitalized,
            ' trimmed text. For example, a 40-character value becomes its first 35 characters.
            Q = JgCap(BmaDbFieldArray(4)).Trim
            If Q.Length > 35 Then Q = Q.Substring(0, 35)
            BmaDbFieldArray(4) = Q

            Q = JgCap(BmaDbFieldArray(5)).Trim
            If Q.Length > 35 Then Q = Q.Substring(0, 35)
            BmaDbFieldArray(5) = Q

            Q = JgCap(BmaDbFieldArray(6)).Trim
            If Q.Length > 50 Then Q = Q.Substring(0, 50)
            BmaDbFieldArray(6) = Q

            Q = JgCap(BmaDbFieldArray(7)).Trim
            If Q.Length > 15 Then Q = Q.Substring(0, 15)
            BmaDbFieldArray(7) = Q

            Q = JgCap(BmaDbFieldArray(8)).Trim
            If Q.Length > 50 Then Q = Q.Substring(0, 50)
            BmaDbFieldArray(8) = Q

            Q = JgCap(BmaDbFieldArray(9)).Trim
            If Q.Length > 30 Then Q = Q.Substring(0, 30)
            BmaDbFieldArray(9) = Q

            Q = BmaDbFieldArray(10).ToUpper.Trim
            BmaDbFieldArray(10) = Q

            Q = BmaDbFieldArray(11).ToUpper.Trim
            If Q.Length > 10 Then Q = Q.Substring(0, 10)
            BmaDbFieldArray(11) = Q

            Q = BmaDbFieldArray(12).ToUpper.Trim
            BmaDbFieldArray(12) = Q

            Q = BmaDbFieldArray(13).ToUpper.Trim
            BmaDbFieldArray(13) = Q

            Q = BmaDbFieldArray(14).ToUpper.Trim
            BmaDbFieldArray(14) = Q

            Q = BmaDbFieldArray(15).ToUpper.Trim
            BmaDbFieldArray(15) = Q

            Q = BmaDbFieldArray(16).ToUpper.Trim
            BmaDbFieldArray(16) = Q

            Q = BmaDbFieldArray(17).ToUpper.Trim
            BmaDbFieldArray(17) = Q

            Q = BmaDbFieldArray(18).ToUpper.Trim
            If Q.Length > 8 Then Q = Q.Substring(0, 8)
            BmaDbFieldArray(18) = Q

            Q = BmaDbFieldArray(19).Trim
            If Q.Length > 30 Then Q = Q.Substring(0, 30)
            BmaDbFieldArray(19) = Q

            Q = BmaDbFieldArray(20).ToUpper.Trim
            If Q.Length > 6 Then Q = Q.Substring(0, 6)
            BmaDbFieldArray(20) = Q

            Q = JgCap(BmaDbFieldArray(21)).Trim
            If Q.Length > 45 Then Q = Q.Substring(0, 45)
            BmaDbFieldArray(21) = Q

            Q = BmaDbFieldArray(22).Trim
            If Q.Length > 30 Then Q = Q.Substring(0, 30)
            BmaDbFieldArray(22) = Q

            Q = BmaDbFieldArray(23).ToUpper.Trim
            If Q.Length > 20 Then Q = Q.Substring(0, 20)
            BmaDbFieldArray(23) = Q

            Q = BmaDbFieldArray(24).ToUpper.Trim
            BmaDbFieldArray(24) = Q

            Q = BmaDbFieldArray(25).ToUpper.Trim
            If Q.Length > 30 Then Q = Q.Substring(0, 30)
            BmaDbFieldArray(25) = Q

            Q = BmaDbFieldArray(26).ToUpper.Trim
            BmaDbFieldArray(26) = Q

            ' This is set only after every field has been extracted and formatted. An early Bail
            ' or an exception leaves it at "N".
            RecInBmaDbYn = "Y"

Bail:

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Get-Hams-Rec-From-Bma-Cb-Db" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub
    '««««««««««««««««««««««««««««««««««««««««««««««««««
    Private Sub GetHamsRecFromCommCbs()

        '' This sub gets his call sign data from either the BMA or QRZ or
        '' Radio Amateur Callbook database - whichever one has been designated

        Try

            ' With no primary source chosen, nothing is looked up, even when database paths are
            ' set.
            If RacQrzBmaIsPrimary = "" Then GoTo Bail

            '' Get out if all call book databses have been disabled
            If PathToBmaDb = "" And
                  PathToQrzDb = "" And
                  PathToRacDb = "" Then GoTo Bail

            '' If QRZ is primary and we have a QRZ database path then try that
            If RacQrzBmaIsPrimary.ToUpper = "QRZ" And PathToQrzDb <> "" Then
                ' The primary source is queried and copied first, then the others in a fixed
                ' order. Each copy runs only when that source set its found flag to "Y". If the
                ' primary source's path is empty, none of the three blocks runs.
                GetHamsRecFromQrzWebsite(HisCall)
                If RecInQrzDbYn = "Y" Then
                    CopyBmaQrzOrRacDataToHamsData("Qrz", HisCall)  'qrz
                End If
                If PathToRacDb <> "" Then
                    GetHamsRecFromRacCbDb(HisCall)     ' then RAC
                    If RecInRacDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Rac", HisCall)  'rac
                End If
                If PathToBmaDb <> "" Then
                    GetHamsRecFromBmaCbDb(HisCall)   ' then BMA
                    If RecInBmaDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Bma", HisCall)  'bma
                End If
            End If

            '' If BMA is primary and we have a BMA database path then try that
            If RacQrzBmaIsPrimary.ToUpper = "BMA" And PathToBmaDb <> "" Then
                GetHamsRecFromBmaCbDb(HisCall)     ' then BMA
                If RecInBmaDbYn = "Y" Then
                    CopyBmaQrzOrRacDataToHamsData("Bma", HisCall)  'bma
                End If
                If PathToRacDb <> "" Then
                    GetHamsRecFromRacCbDb(HisCall)     ' then RAC
                    If RecInRacDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Rac", HisCall)  'rac
                End If
                If PathToQrzDb <> "" Then
                    GetHamsRecFromQrzWebsite(HisCall)   ' then QRZ
                    If RecInQrzDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Qrz", HisCall)  'qrz
                End If
            End If

            '' If RAC is primary and we have a RAC database path then try that
            If RacQrzBmaIsPrimary.ToUpper = "RAC" And PathToRacDb <> "" Then
                GetHamsRecFromRacCbDb(HisCall)     ' then RAC
                If RecInRacDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Rac", HisCall)  'rac
                If PathToBmaDb <> "" Then
                    GetHamsRecFromBmaCbDb(HisCall)     ' then BMA
                    If RecInBmaDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Bma", HisCall)  'bma
                End If
                If PathToQrzDb <> "" Then
                    GetHamsRecFromQrzWebsite(HisCall)   ' then QRZ
                    If RecInQrzDbYn = "Y" Then CopyBmaQrzOrRacDataToHamsData("Qrz", HisCall)  'qrz
                End If
            End If
Bail:

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Get-Hams-Rec-From-Commercial-Cb-Dbs" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub


    '    '««««««««««««««««««««««««««««««««««««««««««««««««««
    Private Sub GetHamsRecFromForeignCbDb()

        '' This sub gets his call sign data from the user supplied 
        '' Foreign Call Sign Database

        Try

            Dim I As Long = 0
            Dim Q As String

            '' Open the ForeignCallsTable and save 
            '' its fields if the call sign is found

            SqlString = "SELECT * FROM ForeignCallsTable " &
                "WHERE DxCall = '" & Replace(HisCall, "'", "''") & "' "
            ' Apostrophes in HisCall are doubled above so the call sign stays inside its SQL
            ' string literal.
            CreateConnectionToDb(FullNameOfDocDirDxDb, SqlString, "read", "N")
            If FoundDbRecords = False Then
                DbConnection.Close()
                DbConnection.Dispose()
                GoTo Bail
            End If

            Do While DbDataReader.Read
                I = I + 1
                ' Only the first matching record is used. The loop leaves on the second read.
                If I > 1 Then Exit Do

                '' Use the first database record found
                '    Name and City are spell checked when entered by user

                Q = DbDataReader("DxName").ToString
                FirstName = JgCap(Q)
                ' Single quotes become grave marks, as in the callbook fields.
                FirstName = FirstName.Replace("'", "`")

                Q = DbDataReader("DxCity").ToString
                CityHomeLoc = JgCap(Q)
                CityHomeLoc = CityHomeLoc.Replace("'", "`")
                ' The transmitter location follows the home location only when not operating
                ' portable.
                If OperatingPortable = False Then CityXmtrLoc = CityHomeLoc

                Q = DbDataReader("DxCountry").ToString
                CountryHomeLoc = JgCap(Q)
                CountryHomeLoc = CountryHomeLoc.Replace("'", "`")
                ' This is a single pass, so three spaces become two.
                CountryHomeLoc = CountryHomeLoc.Replace("  ", " ")
                If OperatingPortable = False Then CountryXmtrLoc = CountryHomeLoc

                '' We get dxcc prefix just like we got it for regular callsigns
                '    from the regular callsign at: ValidateCallSign()
                If DxccPrefixHomeLoc = "" Then
                    DxccPrefixHomeLoc = DbDataReader("DxccPrefix").ToString.ToUpper
                    If OperatingPortable = False Then DxccPrefixXmtrLoc = DxccPrefixHomeLoc
                End If

                ' Coordinates are cleared first so values from a previous contact are not carried
                ' over.
                LatitudeXmtrLoc = ""
                LongitudeXmtrLoc = ""
                Q = DbDataReader("DxLat").ToString.Trim
                ValidateLatLong("Lat", Q)
                If Q <> "" Then LatitudeXmtrLoc = Q
                Q = DbDataReader("DxLong").ToString.Trim
                ValidateLatLong("Long", Q)
                If Q <> "" Then LongitudeXmtrLoc = Q
                ' Latitude and longitude are kept only as a pair. If either is empty after
                ' validation, both are left blank.
                If LatitudeXmtrLoc = "" Then LongitudeXmtrLoc = ""
                If LongitudeXmtrLoc = "" Then LatitudeXmtrLoc = ""

            Loop

            ' This path is reached only when records were found. The no-record path closes the
            ' connection before Bail.
            If DbDataReader.IsClosed = False Then DbDataReader.Close()
            DbConnection.Close()
            DbConnection.Dispose()

Bail:

        Catch ex As Exception
            Dim ExStr As String = ex.Message.ToString
            MessageBoxText = "FormMm  ..  Get-Hams-Rec-From-Foreign-Cb-Db" & vbCrLf & vbCrLf & ExStr
            CommonErrorAbortRoutine()
        End Try

    End Sub

End Class
