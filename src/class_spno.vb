''' <summary>
''' Downloads one specimen's detail for the current user into the fixed temp file, then copies the
''' first pat/item's child texts into the public fields, which stay Nothing until find_spno_detail
''' has run.
''' </summary>
Public Class class_spno
    Public e_sp_sex As String
    Public e_age As String
    Public e_sp_hn As String
    Public e_hosname As String
    Public e_sp_recievedate As String
    Public e_prove_time As String
    Public e_physician As String

    Public Function find_spno_detail(ByVal spno As String)
        Dim create As New create_xml_file
        ' Needs WEB_PATH and E_USERNAME set beforehand, as Module1.Main does.
        create.create_file(WEB_PATH & "syrinor_system/webservice/web_ser_spdata_spno_detail.php?spno=" & spno & "&suser=" & E_USERNAME)
        Dim MyXMLDoc As New System.Xml.XmlDocument
        MyXMLDoc.XmlResolver = Nothing
        MyXMLDoc.Load("C:\dravovel_pro\tmp_xml.xml")
        ' An answer without an item leaves Mynode Nothing and the next line throws.
        Dim Mynode As System.Xml.XmlNode = MyXMLDoc.SelectSingleNode("pat/item")
        e_sp_sex = Mynode.SelectSingleNode("sex").InnerText
        e_age = Mynode.SelectSingleNode("age").InnerText
        e_sp_hn = Mynode.SelectSingleNode("hn").InnerText
        e_hosname = Mynode.SelectSingleNode("hosname").InnerText
        e_sp_recievedate = Mynode.SelectSingleNode("recievedate").InnerText
        e_prove_time = Mynode.SelectSingleNode("prove_time").InnerText
        e_physician = Mynode.SelectSingleNode("physician").InnerText
    End Function
End Class
