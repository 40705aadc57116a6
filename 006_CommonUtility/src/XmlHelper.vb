Imports System
Imports System.Xml

Public Class XmlHelper

    ''' <summary>
    ''' Updates the specified path.
    ''' </summary>
    ''' <param name="path">The path.</param>
    ''' <param name="node">The node.</param>
    ''' <param name="attribute">The attribute.</param>
    ''' <param name="value">The value.</param>
    Public Shared Sub Update(path As String, node As String, attribute As String, value As String)
        Try
            Dim doc As XmlDocument = New XmlDocument()
            doc.XmlResolver = Nothing
            doc.Load(path)
            Dim element As XmlElement = CType(doc.SelectSingleNode(node), XmlElement)
            If Not attribute.Equals("") Then
                element.SetAttribute(attribute, value)
            Else
                element.InnerText = value
            End If
            doc.Save(path)
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Reads the specified path.
    ''' </summary>
    ''' <param name="path">The path.</param>
    ''' <param name="node">The node.</param>
    ''' <param name="attribute">The attribute.</param>
    ''' <returns></returns>
    Public Shared Function Read(path As String, node As String, attribute As String) As String
        Dim value As String = ""
        Try
            Dim doc As XmlDocument = New XmlDocument()
            doc.XmlResolver = Nothing
            doc.Load(path)
            Dim n As XmlNode = doc.SelectSingleNode(node)
            If attribute.Equals("") Then
                value = n.InnerText
            Else
                value = n.Attributes(attribute).Value
            End If
        Catch
        End Try
        Return value
    End Function

    ''' <summary>
    ''' Deletes the specified path.
    ''' </summary>
    ''' <param name="path">The path.</param>
    ''' <param name="node">The node.</param>
    ''' <param name="attribute">The attribute.</param>
    Public Shared Sub Delete(path As String, node As String, attribute As String)
        Try
            Dim doc As XmlDocument = New XmlDocument()
            doc.XmlResolver = Nothing
            doc.Load(path)
            Dim n As XmlNode = doc.SelectSingleNode(node)
            Dim e As XmlElement = CType(n, XmlElement)
            If Not attribute.Equals("") Then
                e.RemoveAttribute(attribute)
            Else
                n.ParentNode.RemoveChild(n)
            End If
            doc.Save(path)
        Catch
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Inserts the specified path.
    ''' </summary>
    ''' <param name="path">The path.</param>
    ''' <param name="node">The node.</param>
    ''' <param name="element">The element.</param>
    ''' <param name="attribute">The attribute.</param>
    ''' <param name="value">The value.</param>
    Public Shared Sub Insert(path As String, node As String, element As String, attribute As String, value As String)
        Try
            Dim doc As XmlDocument = New XmlDocument()
            doc.XmlResolver = Nothing
            doc.Load(path)
            Dim n As XmlNode = doc.SelectSingleNode(node)
            If Not element.Equals("") Then
                Dim newElem As XmlElement = doc.CreateElement(element)
                If Not attribute.Equals("") Then
                    newElem.SetAttribute(attribute, value)
                Else
                    newElem.InnerText = value
                End If
                n.AppendChild(newElem)
            Else
                If Not attribute.Equals("") Then
                    CType(n, XmlElement).SetAttribute(attribute, value)
                End If
            End If
            doc.Save(path)
        Catch
            Throw
        End Try
    End Sub
End Class
