/*
 * Gathers static helpers around web access. They open a URL with Process.Start, write a line to a
 * text log, and choose an API base address from the Environment value under a machine registry
 * key. They also probe a URL with a GET request, read a response header from a WebClient, and turn
 * objects into XML strings and back with XmlSerializer. No state is shared, and each method stands
 * alone.
 */
using System;
using System.Linq;
using System.Net;
using System.Diagnostics;
using System.IO;
using Microsoft.Win32;
using System.Xml;
using System.Xml.Serialization;
using GalneRen.Generic;

namespace GalneRen
{
	public class clsWeb
	{
    public static void  DisplayWebPage(string vstrURL)
    {
      try
      {
        Process.Start(vstrURL);
      }
      catch (Exception exc)
      {
        throw exc;
      }
    }

    /// <summary>
    /// Creates the file when it is absent and otherwise appends. Either way the text is written
    /// with a line break and the writer is closed by using. The folder must already exist.
    /// </summary>
    public static void  OutputToLog(string vstrPath, string vstrText)
    {
      StreamWriter objSw;

      try
      {
        if ((!File.Exists(vstrPath)))
        {
          //Create a file to write to.
          objSw = File.CreateText(vstrPath);
          using(objSw)
          {

            objSw.WriteLine(vstrText);
          }
        }
        else
        {
          //Open the existing file and append the text.
          objSw = File.AppendText(vstrPath);
          using(objSw)
          {
            objSw.WriteLine(vstrText);
          }
        }
      }
      catch (Exception exc)
      {
        throw exc;
      }
    }

    /// <summary>
    /// A value of 3 gives the production base plus "api/". 2, 1 and 0, and any value IsNumber
    /// rejects, all use the local development base. Any other number returns "".
    /// </summary>
    public static string GetAuthenticationAPIURI()
    {
      string strRes = "";
      //REG_SZ HKLM\SOFTWARE\TALMEVIK\Environment = 
      //' 3=Production, 2=Staging
      const string cstrProdURI = "https://portal.example/";
      const string cstrDevURI = "http://localhost:51106/";
      string strEnv = "";
      try
      {
        //Get the environment STATE, Environment=0;
        strEnv = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\\SOFTWARE\\TALMEVIK", "Environment", null) as String;
        // GetValue gives null when the key or value is absent, and "as String" also turns a
        // non-string value such as a DWORD into null. Those cases follow whatever IsNumber decides
        // for null.
        if (clsMath.IsNumber(strEnv))
        {
          if (Convert.ToInt32(strEnv) == 3)
          {
            strRes = cstrProdURI + "api/";
          }
          else if(Convert.ToInt32(strEnv) == 2)
          {
            strRes = cstrDevURI + "api/";
          }
          else if(Convert.ToInt32(strEnv) == 1)
          {
            strRes = cstrDevURI + "api/";
          }
          else if(Convert.ToInt32(strEnv) == 0)
          {
            strRes = cstrDevURI + "api/";
          }
        }
        else
        {
          strRes = cstrDevURI + "api/";
        }
      }
      catch (Exception exc)
      {
        throw exc;
      }
      return strRes;
    }


    /// <summary>
    /// Reads HKLM\SOFTWARE\TALMEVIK\Environment: 3 is production, 2 staging, 1 test and 0 local. A
    /// number outside 0 to 3 returns an empty string, while a missing or non-numeric value falls
    /// back to local.
    /// </summary>
    public static string GetAPIURI()
    {
      string strRes = "";
      //REG_SZ HKLM\SOFTWARE\TALMEVIK\Environment = 
      //' 3=Production, 2=Staging

      const string cstrProdURI = "http://prod.example/";
      // Each environment joins a host constant with a path constant, and all four paths hold the
      // same text.
      const string cstrProdPath = "api/v0.2/";
      const string cstrStagURI = "http://stage.example/";
      const string cstrStagPath = "api/v0.2/";
      const string cstrDevURI = "http://test.example/";
      const string cstrDevPath = "api/v0.2/";
      const string cstrLocalURI = "http://localhost:55038/";
      const string cstrLocalPath = "api/v0.2/";

      String strEnv = "";
      try
      {
        //Get the environment STATE, Environment=0;
        strEnv = Microsoft.Win32.Registry.GetValue("HKEY_LOCAL_MACHINE\\SOFTWARE\\TALMEVIK", "Environment", null) as String;
        if(clsMath.IsNumber(strEnv))
        {
          if (Convert.ToInt32(strEnv) == 3)
          {
            strRes = cstrProdURI + cstrProdPath;
          }
          else if(Convert.ToInt32(strEnv) == 2)
          {
            strRes = cstrStagURI + cstrStagPath;
          }
          else if (Convert.ToInt32(strEnv) == 1)
          {
            strRes = cstrDevURI + cstrDevPath;
          }
          else if(Convert.ToInt32(strEnv) == 0)
          {
            strRes = cstrLocalURI + cstrLocalPath;
          }
        }
        else
        {
          strRes = cstrLocalURI + cstrLocalPath;
        }
      }
      catch (Exception exc)
      {
        throw exc;
      }
      return strRes;
    }

    //Verifies that the URL actually links to something
    public static bool isValidURL(string url)
    {
      // Returns true only when the request gets a response and its whole body is read. Any
      // exception gives false, including the WebException that GetResponse throws for an error
      // status such as 404.
      try
      {
        HttpWebRequest req = (HttpWebRequest)WebRequest.Create(url);
        HttpWebResponse resp = (HttpWebResponse)req.GetResponse();
        Stream respStream = resp.GetResponseStream();
        string respStr = new StreamReader(respStream).ReadToEnd();
        return true;
      }
      catch (Exception)
      {
        return false;
      }
    }

    /// <summary>
    /// The header collection's indexer returns a string, so Count() counts its characters. An
    /// absent header (null) or an empty value keeps strDefaultValue; anything else is returned as
    /// it is.
    /// </summary>
    public static string ReturnResponseHeaderValue(WebClient client, String strResponseHeader, String strDefaultValue)
    {
      String strRes = strDefaultValue;
      try
      {
        if ((client.ResponseHeaders[strResponseHeader] != null))
        {
          if (client.ResponseHeaders[strResponseHeader].Count() > 0)
          {
            strRes = client.ResponseHeaders[strResponseHeader].ToString();
          }
        }
      }
      catch (Exception exc)
      {
        throw exc;
      }
      return strRes;
    }

    /// <summary>
    /// The empty namespace set stops the serializer adding xmlns:xsi and xmlns:xsd attributes. The
    /// settings also drop the XML declaration and indentation, giving a single-line fragment. A
    /// null obj throws from GetType.
    /// </summary>
    public static string SerialiseObjectToXMLString(object obj)
    {
      string xmlString = "";
      try
      {
          var ns = new XmlSerializerNamespaces(new[] { XmlQualifiedName.Empty });
          XmlSerializer xsSubmit = new XmlSerializer(obj.GetType())
                                      ;
          var xmlSettings = new XmlWriterSettings();
          xmlSettings.Indent = false;
          xmlSettings.OmitXmlDeclaration = true;
          using (var strWriter = new StringWriter())
          {
              using (var xmlWriter = XmlWriter.Create(strWriter, xmlSettings))
              {
                  xsSubmit.Serialize(xmlWriter, obj, ns);
                  xmlString = strWriter.ToString();
              }
          }
      }
      catch (Exception)
      {
        throw;
      }
      return xmlString;
    }


    /// <summary>
    /// With CheckCharacters false, character references to values invalid in XML 1.0, such as
    /// control characters, are read instead of rejected. The caller must cast the result to type,
    /// and malformed XML makes Deserialize throw InvalidOperationException.
    /// </summary>
    public static object DeserialiseXMLStringToObject(string strXml, Type type)
    {

        var reader = new XmlReaderSettings();
        reader.CheckCharacters = false;
        using (XmlReader strReader = XmlReader.Create(new StringReader(strXml), reader))
        {
            var serializer = new XmlSerializer(type);
            var obj = serializer.Deserialize(strReader);
            return obj;
        }
    }
    }
}
