' Translates UI text by key. GetLang asks ReadXml for the element whose name attribute equals the
' key in Skins\Language\English.xml under the application base folder. If that finds nothing,
' GetLang falls back to the caller's default or to the key itself. ReadXml reloads the file on
' every call and signals failure with the text "NullString", which GetLang treats like an empty
' result.
Imports System.IO
Imports System.Xml
Imports log4net

Public Module AppLang
    Public Const language As String = "English"

    Private Logger As ILog = LogManager.GetLogger(GetType(AppLang))


    Private ReadOnly LanguageDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Skins\Language")

    Private langFileName As String = LanguageDir + "\" + language + ".xml"

    Sub New()
        langFileName = LanguageDir + "\" + language + ".xml"
    End Sub

    Public Function GetLang(ByVal Title As String, Optional ByVal OrigName As String = "") As String
        Dim result As String = ReadXml(langFileName, "name", Title)
        If Not String.IsNullOrEmpty(result) AndAlso result <> "NullString" Then
            Return result
        Else
            If Not String.IsNullOrEmpty(OrigName) Then
                Return OrigName
            Else
                Return Title
            End If
        End If
    End Function

    Private Function ReadXml(ByVal xmlPath As String, ByVal configpath As String, ByVal findtitle As String) As String
        Dim attributeValue As String = ""
        Try

            Dim xmlDoc As New XmlDocument()
            ' Setting the resolver to Nothing stops the loader from fetching any external DTD or
            ' entity that the file references.
            xmlDoc.XmlResolver = Nothing
            xmlDoc.Load(xmlPath)
            Dim xmlNodeList As XmlNodeList = xmlDoc.SelectNodes("//" & configpath)

            ' A document with fewer than two name elements returns the "NullString" marker, as do
            ' load errors caught below; finding no match after the loop returns an empty string
            ' instead.
            If xmlNodeList Is Nothing OrElse xmlNodeList.Count < 2 Then Return "NullString"

            For Each xn As XmlNode In xmlNodeList

                Dim nameAttribut As String = xn.Attributes.Item("name").Value

                If nameAttribut = findtitle Then
                    attributeValue = Convert.ToString(xn.InnerText)
                    Exit For
                End If
            Next xn
            Return attributeValue
        Catch
            Return "NullString"
        End Try

    End Function

End Module
