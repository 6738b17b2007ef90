' Reads and writes single text values in torlebex.xml under the application path, located by
' XPath. Each call loads the file again, so a later read sees an earlier write. XMLWrite saves the
' whole document back, and GetColor reads a colour under options through XMLRead.
Option Strict Off
Option Explicit On 
Imports System.Xml


Module XML


    
    Public Function XMLRead(ByVal XPath As String) As String
        ' Any failure shows a message and returns Nothing, including an XPath that matches no
        ' node.
        On Error GoTo XMLFailure

        Dim doc As New System.Xml.XmlDocument
        Dim node As System.Xml.XmlNode

        doc.XmlResolver = Nothing
        doc.Load(vAppPath & "torlebex.xml")
        node = doc.SelectSingleNode(XPath)
        XMLRead = node.InnerText

        node = Nothing
        doc = Nothing

ExitFunction:
        Exit Function

XMLFailure:
        MessageBox.Show("XMLRead Failed with Exception: " & Err.Description, "Error", MessageBoxButtons.OK)
        GoTo ExitFunction

    End Function

    Sub XMLWrite(ByVal XPath As String, ByVal Value As String)

        On Error GoTo XMLFailure

        Dim doc As New System.Xml.XmlDocument
        Dim node As System.Xml.XmlNode

        doc.XmlResolver = Nothing
        doc.Load(vAppPath & "torlebex.xml")
        node = doc.SelectSingleNode(XPath)
        ' A missing node throws here, so the file is not saved.
        node.InnerText = Value
        doc.Save(vAppPath & "torlebex.xml")

        node = Nothing
        doc = Nothing

ExitSub:
        Exit Sub

XMLFailure:
        MessageBox.Show("XMLWrite Failed with Exception: " & Err.Description, "Error", MessageBoxButtons.OK)
        GoTo ExitSub

    End Sub


    Function GetColor(ByVal Param As String) As System.Drawing.Color
        ' Param "Back" reads torlebex/options/back, parsed as an HTML colour such as "#FF0000".
        GetColor = ColorTranslator.FromHtml(XMLRead("torlebex/options/" & LCase(Param)))
    End Function

End Module
