Module TextToResource

    ''' <summary>
    ''' Returns 1 after writing the .resources file, and 0 when the .txt file is not next to the
    ''' executable.
    ''' </summary>
    Public Function Read(ByVal f_name As String) As Integer

        ' Nombre físico y ubicación del archivo
        Dim strFile As String
        strFile = f_name + ".txt"

        ' Obtiene el folder en el cual se trabaja
        ' Obtien el archivo ejecutable
        Dim folder As String = System.Windows.Forms.Application.ExecutablePath

        ' Obtiene el path del folder
        Dim fld() As String
        ' Rebuilds every segment but the last, e.g. "C:\app\bin\rm.exe" gives "C:\app\bin\".
        fld = Split(folder, "\")
        Dim i As Integer

        ' Concatenating onto Nothing starts from an empty string.
        folder = Nothing

        ' recuper i1 nombre de los folder
        For i = 0 To fld.GetUpperBound(0) - 1
            folder = folder + fld(i) + "\"
        Next
        Dim pathf As String
        pathf = folder

        ' Ubicación y Nombre del archivo origen
        folder = folder + strFile

        If System.IO.File.Exists(folder) = True Then

            ' Ubicación y Nombre del archivo destino
            pathf = pathf + f_name + ".resources"

            ' Si el archivo ya existe eliminarlo
            If System.IO.File.Exists(pathf) Then
                System.IO.File.Delete(pathf)
            End If

            Dim oWriter As System.Resources.ResourceWriter
            oWriter = New System.Resources.ResourceWriter(f_name + ".resources")

            Dim sr As New System.IO.StreamReader(folder)
            Try

            ' Lee del archivo origen seccionando las palabras 
            ' con el delimitante tilde(~)

            Dim line As String
            line = sr.ReadLine()

            While Not line Is Nothing

                Dim prt() As String

                prt = line.Split("~")

                ' Lines without a tilde are skipped. Only the first two fields count, and only the
                ' value is trimmed. A repeated key makes AddResource throw.
                If prt.GetUpperBound(0) > 0 Then
                    oWriter.AddResource(line.Split("~").GetValue(0), Trim(line.Split("~").GetValue(1)))
                End If

                line = sr.ReadLine()

            End While

            Finally
                ' The resources are written out when the writer closes.
                oWriter.Close()

                sr.Close()
            End Try
            Return 1
        Else
            Return 0
        End If

    End Function
End Module
