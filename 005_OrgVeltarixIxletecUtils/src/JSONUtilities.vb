' Thin wrappers over Newtonsoft.Json. One serializes any object to JSON text, leaving out members
' whose value is Nothing. Another deserializes text into a given type. Three helpers deserialize
' the whole text into a Dictionary(Of String, Object) and pull out one top-level key as text, a
' dictionary or an ArrayList. Every helper re-parses the full text, and every exception propagates
' to the caller.
Imports System.Object
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports Newtonsoft.Json.Converters
Imports Newtonsoft.Json.Serialization

Public NotInheritable Class JSONUtilities
#Region "Methods"

  Public Shared Function ParseObjectAsJson(ByVal voObjectToParse As Object) As String
    Dim sJson As String = ""
    Try
      Dim oSettings As New JsonSerializerSettings()
      ' Members holding Nothing are omitted entirely. For example, an object with A=1 and
      ' B=Nothing serializes to {"A":1}.
      oSettings.NullValueHandling = NullValueHandling.Ignore

      sJson = JsonConvert.SerializeObject(voObjectToParse, oSettings)
    Catch ex As Exception
      sJson = String.Empty
      Throw ex
    End Try
    Return sJson
  End Function

  Public Shared Function UnparseObjectFromJson(Of T)(ByVal vsJson As String) As T
    Dim voObject As T
    Try
      voObject = JsonConvert.DeserializeObject(Of T)(vsJson)
    Catch ex As Exception
      voObject = Nothing
      Throw ex
    End Try
    Return voObject
  End Function

  Public Shared Function GetStringFromJson(ByVal vsJson As String,
                                           ByVal vsSearchedAttribute As String) As String
    Dim sReturn As String = ""
    Try
      ' Nested JSON values land as Newtonsoft JToken objects, so ToString on a nested object
      ' yields its JSON text. Key lookup is case-sensitive, and a missing key returns "".
      Dim voJsonAsDictionary As Dictionary(Of [String], Object) = UnparseObjectFromJson(Of Dictionary(Of String, Object))(vsJson)

      If voJsonAsDictionary.ContainsKey(vsSearchedAttribute) Then sReturn = voJsonAsDictionary(vsSearchedAttribute).ToString()
    Catch ex As Exception
      sReturn = ""
      Throw ex
    End Try
    Return sReturn
  End Function

  Public Shared Function GetDictionaryFromJson(ByVal vsJson As String, _
                                               ByVal vsSearchedAttribute As String) As Dictionary(Of [String], Object)
    Dim oReturn As Dictionary(Of [String], Object) = Nothing
    Try
      Dim voJsonAsDictionary As Dictionary(Of [String], Object) = UnparseObjectFromJson(Of Dictionary(Of String, Object))(vsJson)

      ' The dictionary value is typed Object, so ToObject is resolved at run time on the stored
      ' JToken. A missing key returns Nothing.
      If voJsonAsDictionary.ContainsKey(vsSearchedAttribute) Then oReturn = DirectCast(voJsonAsDictionary(vsSearchedAttribute).ToObject(GetType(Dictionary(Of [String], Object))), Dictionary(Of [String], Object))
    Catch ex As Exception
      oReturn = Nothing
      Throw ex
    End Try
    Return oReturn
  End Function

  Public Shared Function GetArrayListFromJson(ByVal vsJson As String, _
                                              ByVal vsSearchedAttribute As String) As ArrayList
    Dim oReturn As ArrayList = Nothing
    Try
      Dim voJsonAsDictionary As Dictionary(Of [String], Object) = UnparseObjectFromJson(Of Dictionary(Of String, Object))(vsJson)

      ' Same late-bound conversion, producing an ArrayList. Array elements stay as Newtonsoft
      ' token objects.
      If voJsonAsDictionary.ContainsKey(vsSearchedAttribute) Then oReturn = DirectCast(voJsonAsDictionary(vsSearchedAttribute).ToObject(GetType(ArrayList)), ArrayList)
    Catch ex As Exception
      oReturn = Nothing
      Throw ex
    End Try
    Return oReturn
  End Function

#End Region

End Class
