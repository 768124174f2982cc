Imports System.Xml
Imports Melrilia_Encripta_Lib
Imports ObreNex

Public Class oConfiguracionLocal

  ''' <summary>
  ''' Full path of the configuration file; it is set only by Inicio, and Grabar writes to whatever
  ''' path it holds at the time of the call.
  ''' </summary>
  Public Shared PATH_CONFIGURACION_XML As String
  ''' <summary>
  ''' In-memory copy of the configuration that every property reads and writes; it stays Nothing
  ''' until Inicio runs, so Inicio must be called before any property or Grabar.
  ''' </summary>
  Private Shared XmlConfiguracion As XmlDocument

  ''' <summary>
  ''' Default document used when no file exists yet: VERSION starts at 1 and every other listed
  ''' element starts empty.
  ''' </summary>
  Private Shared plantilla As String = "<CONFIGURACION>" & _
 "<VERSION>1</VERSION>" & _
 "<SERVIDOR_SQLSERVER></SERVIDOR_SQLSERVER>" & _
 "<INSTANCIA_SQLSERVER></INSTANCIA_SQLSERVER>" & _
 "<HARDKEY_CONEXION></HARDKEY_CONEXION>" & _
 "<HARDKEY_IP></HARDKEY_IP>" & _
 "<TOOLTIP></TOOLTIP>" & _
 "<LOGIN_NAME_SQLSERVER></LOGIN_NAME_SQLSERVER>" & _
 "<PASSWORD_SQLSERVER></PASSWORD_SQLSERVER>" & _
 "<PROXY_URI></PROXY_URI>" & _
 "<PROXY_USER></PROXY_USER>" & _
 "<PROXY_PASSWORD></PROXY_PASSWORD>" & _
 "</CONFIGURACION>"

  ''' <summary>
  ''' Loads the configuration from disk, or creates the file from the template on first run, so
  ''' later reads always find a document in memory.
  ''' </summary>
  Public Shared Sub Inicio()

    PATH_CONFIGURACION_XML = mDATOS.PATH_ARCHIVOS_DE_PROGRAMA & "\CONFIGURACION.XML"
    XmlConfiguracion = New XmlDocument

    If System.IO.File.Exists(PATH_CONFIGURACION_XML) Then
      XmlConfiguracion.Load(PATH_CONFIGURACION_XML)
    Else
      XmlConfiguracion.LoadXml(plantilla)
      ' Writes the template to disk straight away, so the file exists on the next start even if no
      ' setting is ever changed.
      Grabar()
    End If

  End Sub

  ''' <summary>
  ''' Every accessor below finds its element with an XPath "//NAME" search, which takes the first
  ''' matching element anywhere in the document; if the element is missing, SelectSingleNode returns
  ''' Nothing and reading InnerText throws.
  ''' </summary>
  Public Shared Property VERSION() As Integer
    Get
      ' Integer.Parse throws if the element is empty or not numeric; the template value gives 1.
      Return Integer.Parse(XmlConfiguracion.SelectSingleNode("//VERSION").InnerText)
    End Get
    Set(ByVal value As Integer)
      XmlConfiguracion.SelectSingleNode("//VERSION").InnerText = value.ToString
    End Set
  End Property

  Public Shared Property LOGIN_NAME_SQLSERVER() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//LOGIN_NAME_SQLSERVER").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//LOGIN_NAME_SQLSERVER").InnerText = value
    End Set
  End Property

  ''' <summary>
  ''' Setters only change the in-memory document; nothing reaches the file until Grabar is called.
  ''' </summary>
  Public Shared Property PASSWORD_SQLSERVER() As String
    Get
      ' Reading only gives back the original text if it was stored by the setter below with the
      ' same mDATOS.CONST_KEYDES arguments.
      Return DesencriptaDES(XmlConfiguracion.SelectSingleNode("//PASSWORD_SQLSERVER").InnerText, mDATOS.CONST_KEYDES, mDATOS.CONST_KEYDES)
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//PASSWORD_SQLSERVER").InnerText = EncriptaDES(value, mDATOS.CONST_KEYDES, mDATOS.CONST_KEYDES)
    End Set
  End Property

  Public Shared Property SERVIDOR_SQLSERVER() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//SERVIDOR_SQLSERVER").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//SERVIDOR_SQLSERVER").InnerText = value
    End Set
  End Property

  Public Shared Property INSTANCIA_SQLSERVER() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//INSTANCIA_SQLSERVER").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//INSTANCIA_SQLSERVER").InnerText = value
    End Set
  End Property

  Public Shared Property PROXY_URI() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//PROXY_URI").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//PROXY_URI").InnerText = value
    End Set
  End Property

  Public Shared Property PROXY_USER() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//PROXY_USER").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//PROXY_USER").InnerText = value
    End Set
  End Property

  Public Shared Property PROXY_PASSWORD() As String
    Get
      Dim proxy_password_desencriptado As String = ""

      ' Empty stored text, as in a fresh template, returns "" without calling DesencriptaDES.
      If XmlConfiguracion.SelectSingleNode("//PROXY_PASSWORD").InnerText <> "" Then
        proxy_password_desencriptado = DesencriptaDES(XmlConfiguracion.SelectSingleNode("//PROXY_PASSWORD").InnerText, mDATOS.CONST_KEYDES, mDATOS.CONST_KEYDES)
      Else
        proxy_password_desencriptado = ""
      End If

      Return proxy_password_desencriptado

    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//PROXY_PASSWORD").InnerText = EncriptaDES(value, mDATOS.CONST_KEYDES, mDATOS.CONST_KEYDES)
    End Set
  End Property

  Public Shared Property HARDKEY_IP() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//HARDKEY_IP").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//HARDKEY_IP").InnerText = value
    End Set
  End Property

  Public Shared Property HARDKEY_CONEXION() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//HARDKEY_CONEXION").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//HARDKEY_CONEXION").InnerText = value
    End Set
  End Property

  ''' <summary>
  ''' Int16.MinValue stands for "no value": an empty or non-numeric element reads as -32768, and
  ''' writing -32768 stores "", so both directions agree.
  ''' </summary>
  Public Shared Property TOOLTIP() As Int16
    Get
      Dim retorno As Int16
      ' For example, "12" reads as 12, while "" or "abc" fail TryParse and read as -32768.
      If Not Int16.TryParse(XmlConfiguracion.SelectSingleNode("//TOOLTIP").InnerText, retorno) Then
        retorno = Int16.MinValue
      End If
      Return retorno
    End Get
    Set(ByVal value As Int16)
      If value <> Int16.MinValue Then
        XmlConfiguracion.SelectSingleNode("//TOOLTIP").InnerText = value.ToString
      Else
        XmlConfiguracion.SelectSingleNode("//TOOLTIP").InnerText = ""
      End If
    End Set
  End Property

  Public Shared Property CUIT() As String
    Get
      Return XmlConfiguracion.SelectSingleNode("//CUIT").InnerText
    End Get
    Set(ByVal value As String)
      XmlConfiguracion.SelectSingleNode("//CUIT").InnerText = value
    End Set
  End Property

  ''' <summary>
  ''' Saves the whole in-memory document over PATH_CONFIGURACION_XML; this is the only step that
  ''' persists property changes.
  ''' </summary>
  Public Shared Sub Grabar()
    XmlConfiguracion.Save(PATH_CONFIGURACION_XML)
  End Sub

End Class
