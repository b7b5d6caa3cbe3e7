' Builds plain-text report sections for the FormDet details form from two record sources: the QRZ
' website lookup and the Rac CD database. Each routine reads shared state in ModSubs: a found
' flag, an optional error message, a field array and the name of the primary source. It appends
' one titled block to DataFromBmaQrzOrRac. Option Compare Text makes every "=" string test below
' case-insensitive, so "qrz" matches "Qrz" and "y" matches "Y".
Option Compare Text
Option Explicit On

Partial Public Class FormDet
    Inherits Form

#Region "DataFromQrzWebSite"

    ''' <summary>
    ''' Appends the QRZ section in one of three forms: the stored error message, "No information
    ''' available.", or one line per non-empty field.
    ''' </summary>
    Private Sub DisplayDataFromQrzWebsite()
        Try
            Dim s As String = "", s1 As String, X2 As String = "", Result As Integer = 0
            Dim TitleString As String = "From the (QRZ) website database"
            ' The "(*)" suffix marks this source as the primary one; the test ignores case because
            ' of Option Compare Text.
            If ModSubs.RacQrzBmaIsPrimary = "Qrz" Then
                TitleString = "From the (QRZ) website database (*)"
            End If
            s1 = ""

            ' IndexOf returns -1 when the phrase is absent and 0 when it starts the text, so both
            ' tests below count a hit as present only when it sits past the first character.
            Result = ModSubs.DataFromQrzWebSite.IndexOf("Not found", StringComparison.CurrentCultureIgnoreCase)
            ' The error text wins only when it is non-empty and no "Not found" hit was seen;
            ' otherwise control falls to the found-flag test.
            If Not ModSubs.QrzErrorMessage = "" And Result < 1 Then
                s1 = vbCrLf & "".PadRight(70, "-"c) & vbCrLf & TitleString & vbCrLf & "".PadRight(70, "-"c) & vbCrLf & ModSubs.QrzErrorMessage & vbCrLf
            Else
                ' Not binds to the comparison, not to the whole Or, so this reads (flag is not
                ' "Y") Or (hit found). For example, a flag of "Y" with Result = 5 still prints "No
                ' information available."
                If Not ModSubs.RecInQrzDbYn = "Y" Or Result > 0 Then
                    s1 = vbCrLf & "".PadRight(70, "-"c) & vbCrLf & TitleString & vbCrLf & "".PadRight(70, "-"c) & vbCrLf & "No information available." & vbCrLf
                Else
                    ' The header has no trailing line break because every field line below begins
                    ' with its own vbCrLf.
                    s1 = vbCrLf & "".PadRight(70, "-"c) & vbCrLf & TitleString & vbCrLf & "".PadRight(70, "-"c)

                    s = ""
                    X2 = ""
                    'Name
                    s = ModSubs.QrzDbFieldArray(4) ' fname
                    If Not s = "" Then
                        X2 = s
                    End If
                    s = ModSubs.QrzDbFieldArray(5) ' name
                    If Not s = "" Then
                        X2 = X2 & " " & s
                    End If
                    X2 = X2.Trim
                    If Not X2 = "" Then
                        s1 = s1 & vbCrLf & X2
                    End If
                    'call2
                    s = ModSubs.QrzDbFieldArray(20) ' call2
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "previous call = " & " " & s
                    End If
                    'call (callsign)
                    s = ModSubs.QrzDbFieldArray(2) ' call
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "other call = " & " " & s
                    End If
                    'addr1
                    s = ModSubs.QrzDbFieldArray(6) ' addr1
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & s
                    End If
                    'addr2
                    s = ModSubs.QrzDbFieldArray(7) ' addr2
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & s
                    End If
                    'county
                    s = ModSubs.QrzDbFieldArray(15) ' county
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & s & " county"
                    End If
                    'zip
                    s = ModSubs.QrzDbFieldArray(8) ' zip
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & s
                    End If
                    'country
                    s = ModSubs.QrzDbFieldArray(9) ' country
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & s
                    End If
                    'geoloc
                    s = ModSubs.QrzDbFieldArray(10) ' geoloc
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & s
                    End If

                    ' Labelled lines concatenate an extra " " after the label's own trailing
                    ' space, so they show two spaces after "=". The e-qsl and birth-year labels
                    ' lack that space and show one.
                    s = ModSubs.QrzDbFieldArray(12) ' lat
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "latitude = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(13) ' lon
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "longitude = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(14) ' grid
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "grid = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(18) ' licensed
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "date licensed = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(19) ' expires
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "license expires = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(21) ' class
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "class = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(22) ' typestation
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "type station = " & " " & s
                    End If
                    'qslmgr
                    s = ModSubs.QrzDbFieldArray(23) ' qslmgr
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "qsl manager = " & " " & s
                    End If
                    'email
                    s = ModSubs.QrzDbFieldArray(24) ' email
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "email address = " & " " & s
                    End If
                    'website
                    s = ModSubs.QrzDbFieldArray(25) ' website
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "website = " & " " & s
                    End If
                    'eqsl_ok
                    s = ModSubs.QrzDbFieldArray(36) ' eqslok
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "accepts e-qsl =" & " " & s
                    End If

                    'paper_tnx
                    s = ModSubs.QrzDbFieldArray(37) 'paper_tnx
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "returns paper QSOs = " & " " & s
                    End If

                    s = ModSubs.QrzDbFieldArray(41) 'yearbirth 
                    If Not s = "" Then
                        s1 = s1 & vbCrLf & "year of birth =" & " " & s
                    End If
                End If
            End If
            ' Appending rather than assigning means the order in which the two routines are called
            ' sets the order of sections. No text is appended when an exception is thrown above.
            DataFromBmaQrzOrRac = DataFromBmaQrzOrRac & s1
        Catch ex As Exception
            ' The shared message text is set before the common abort routine is called, and it
            ' names the failing routine.
            Dim ExMessage As String = ex.Message.ToString
            ModSubs.MessageBoxText = "FormDet  ..  Display-Data-From-The-Qrz-Website" & vbCrLf & vbCrLf & ExMessage
            ModSubs.CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

#Region "DataFromRacCd"

    ''' <summary>
    ''' Appends the Rac CD section, either "No information available." or one line per non-empty
    ''' field. Unlike the QRZ section, it has no error-message branch.
    ''' </summary>
    Private Sub DisplayDataFromRacCd()
        Try
            Dim s As String, s1 As String, X2 As String
            Dim TitleString As String = "From the (Radio-Amateur-Callbook) CD database"
            If ModSubs.RacQrzBmaIsPrimary = "Rac" Then
                TitleString = "From the (Radio-Amateur-Callbook) CD database (*)"
            End If
            If Not ModSubs.RecInRacDbYn = "Y" Then
                ' This section opens with two line breaks and uses 75-dash rules instead of 70,
                ' which sets it apart when it follows the QRZ block.
                s1 = vbCrLf & vbCrLf & "".PadRight(75, "-"c) & vbCrLf & TitleString & vbCrLf & "".PadRight(75, "-"c) & vbCrLf & "No information available." & vbCrLf
            Else
                s1 = vbCrLf & vbCrLf & "".PadRight(75, "-"c) & vbCrLf & TitleString & vbCrLf & "".PadRight(75, "-"c)

                s = ""
                X2 = ""
                'Name
                s = ModSubs.RacDbFieldArray(25) ' first_Name
                If Not s = "" Then
                    X2 = s
                End If
                s = ModSubs.RacDbFieldArray(3) ' name
                If Not s = "" Then
                    X2 = X2 & " " & s
                End If
                X2 = X2.Trim
                If Not X2 = "" Then
                    s1 = s1 & vbCrLf & X2
                End If
                ' The call sign is written without a label here, whereas the QRZ routine labels it
                ' "other call".
                s = ModSubs.RacDbFieldArray(2) ' call
                If Not s = "" Then
                    s1 = s1 & vbCrLf & s
                End If

                s = ModSubs.RacDbFieldArray(4) ' address
                If Not s = "" Then
                    s1 = s1 & vbCrLf & s
                End If

                s = ModSubs.RacDbFieldArray(13) ' county
                If Not s = "" Then
                    s1 = s1 & vbCrLf & s & " county"
                End If

                s = ModSubs.RacDbFieldArray(6) ' city
                If Not s = "" Then
                    s1 = s1 & vbCrLf & s
                End If

                s = ModSubs.RacDbFieldArray(5) ' zip
                If Not s = "" Then
                    s1 = s1 & vbCrLf & s
                End If

                s = ModSubs.RacDbFieldArray(16) ' country
                If Not s = "" Then
                    s1 = s1 & vbCrLf & s
                End If

                s = ModSubs.RacDbFieldArray(19) ' call2
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "previous call =  " & s
                End If

                s = ModSubs.RacDbFieldArray(7) ' class
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "class =  " & s
                End If

                s = ModSubs.RacDbFieldArray(21) ' type_station
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "type station =  " & s
                End If

                s = ModSubs.RacDbFieldArray(8) ' license_date
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "date licensed =  " & s
                End If

                s = ModSubs.RacDbFieldArray(9) ' expiration_date
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "license expires =  " & s
                End If

                ' Latitude is read from index 11 and longitude from index 10, so the output order
                ' differs from the index order.
                s = ModSubs.RacDbFieldArray(11) ' latitude
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "latitude =  " & s
                End If

                s = ModSubs.RacDbFieldArray(10) ' longitude
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "longitude =  " & s
                End If

                s = ModSubs.RacDbFieldArray(15) ' date_of_birth
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "date of birth =  " & s
                End If

                s = ModSubs.RacDbFieldArray(24) ' email
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "email address =  " & s
                End If

                s = ModSubs.RacDbFieldArray(26) ' grid
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "grid =  " & s
                End If

                s = ModSubs.RacDbFieldArray(14) ' time_zone
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "time zone =  " & s
                End If

                s = ModSubs.RacDbFieldArray(18) ' qsl_manager
                ' A qsl_manager value of "0" is treated as empty, so no manager line is written
                ' for it.
                If s = "0" Then
                    s = ""
                End If
                If Not s = "" Then
                    s1 = s1 & vbCrLf & "qsl manager =  " & s
                End If
            End If
            ' Appends after any earlier sections, as the QRZ routine does.
            DataFromBmaQrzOrRac = DataFromBmaQrzOrRac & s1
        Catch ex As Exception
            ' Error handling matches the QRZ routine, with its own routine name in the message.
            Dim ExMessage As String = ex.Message.ToString
            ModSubs.MessageBoxText = "FormDet  ..  Display-Data-From-The-Rac-Cd" & vbCrLf & vbCrLf & ExMessage
            ModSubs.CommonErrorAbortRoutine()
        End Try
    End Sub

#End Region

End Class
