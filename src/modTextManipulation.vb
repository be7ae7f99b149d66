Module modTextManipulation


    Public Function GBCleanTitle(ByVal Title As String) As String
        ''if begins with "The " then get rid of it
        If Len(Title) > 3 Then
            If Mid(Title, 1, 4) = "The " Then
                Title = Mid(Title, 5, Len(Title) - 4)
            End If
        End If
        ''if ends in ", The" then get rid of it
        If Len(Title) > 5 Then
            If Mid(Title, Len(Title) - 4, 5) = ", The" Then
                Title = Mid(Title, 1, Len(Title) - 5)
                Title = Trim(Title)
            End If
        End If

        ''if ends in ", The " then get rid of it
        If Len(Title) > 6 Then
            If Mid(Title, Len(Title) - 5, 6) = ", The " Then
                Title = Mid(Title, 1, Len(Title) - 6)
                Title = Trim(Title)
            End If
        End If

        If Len(Title) > 3 Then
            If Mid(Title, Len(Title) - 2, 3) = ", A" Then
                Title = Mid(Title, 1, Len(Title) - 3)
                Title = Trim(Title)
            End If
        End If

        ''done
        GBCleanTitle = Trim(Title)
    End Function

    Public Function GBCleanArtist(ByVal Artist As String) As String
        ''if begins with "The " then get rid of it
        If Len(Artist) > 3 Then
            If Mid(Artist, 1, 4) = "The " Then
                Artist = Mid(Artist, 5, Len(Artist) - 4)
            End If
        End If
        ''if ends in ", The" then get rid of it
        If Len(Artist) > 5 Then
            If Mid(Artist, Len(Artist) - 4, 5) = ", The" Then
                Artist = Mid(Artist, 1, Len(Artist) - 5)
                Artist = Trim(Artist)
            End If
        End If

        If InStr(Artist, "&") > 0 Then
            Dim a As String
            Dim b As String
            a = Trim(Mid(Artist, 1, InStr(Artist, "&") - 1))
            b = Trim(Mid(Artist, InStr(Artist, "&") + 1, Len(Artist) - InStr(Artist, "&")))
            Artist = CommaFlipArtist(a) & " & " & CommaFlipArtist(b)
        Else
            Artist = CommaFlipArtist(Artist)
        End If

        ''done
        GBCleanArtist = Trim(Artist)
    End Function

    Private Function CommaFlipArtist(ByVal Name As String) As String
        Dim intCommaPosition As Integer
        Dim A As String
        Dim B As String
        Dim i As Integer

        '' if found a comma then flip
        If InStr(Name, ",") > 0 Then
            For i = 1 To Len(Name)
                If Mid(Name, i, 1) = "," Then
                    intCommaPosition = i
                    Exit For
                End If
            Next

            A = Trim(Mid(Name, intCommaPosition + 1))
            B = Trim(Mid(Name, 1, intCommaPosition - 1))
            Name = A & " " & B
            CommaFlipArtist = Name

        Else
            CommaFlipArtist = Name
        End If

    End Function

End Module
