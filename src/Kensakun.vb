' Keeps connection and storage settings between runs in an XML file in the current working
' directory. IniReader deserializes that file into a ConfigClass instance and copies each value
' onto frmMain.KensaClass. IniWriter copies them back the other way and serializes the result.
' Both methods pass through the shared cls field, so any setting added must be copied in both
' methods.
Option Explicit On

Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Public Class Kensakun

	Public Const ApplName As String = "自動検索くん for ネット通販店舗検索"
	Public Const ConfigFile As String = "KensakunVB.xml"		'設定ファイル

	Public UseProxy As Boolean = False
	Public ProxyHost As String = "localhost"
	Public ProxyPort As String = "8080"
	Public SaveDir As String									'商品データ保存用ディレクトリ
	Public TempDir As String									'商品データ一時用(テンポラリ？)ディレクトリ
	Public UsedMySQL As Boolean = False

	Public YCtgyUpdate As Date									'最終ヤフカテ更新日
	Public RCtgyUpdate As Date									'最終楽天カテ更新日

	Public UserName As String									'UserName
	Public PassWd As String										'パスワード

	Public cls As New ConfigClass()
	''' <summary>
	''' XmlSerializer writes each public field as an element of this class, so renaming a field
	''' changes the file format; a file lacking an element leaves that field at its type's default.
	''' </summary>
	Public Class ConfigClass
		Public UserName As String
		Public PassWd As String
		Public UseProxy As Boolean
		Public ProxyHost As String
		Public ProxyPort As String
		Public SaveDir As String
		Public TempDir As String
		Public YCtgyUpdate As Date
		Public RCtgyUpdate As Date
	End Class

	Public Function IniReader() As Boolean
		Dim re As Boolean = False
		Dim fs As System.IO.FileStream = Nothing
		Try
			Dim dirFull As String = System.IO.Directory.GetCurrentDirectory()
			' With no file present nothing is loaded, the form's values stay as they were, and the
			' function returns False.
			If System.IO.File.Exists(dirFull & "\" & ConfigFile) = True Then
				Dim xrs As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(ConfigClass))
				fs = New System.IO.FileStream(dirFull & "\" & ConfigFile, System.IO.FileMode.Open)
				cls = CType(xrs.Deserialize(fs), ConfigClass)
				'フォームに設定します
				frmMain.KensaClass.UserName = cls.UserName
				frmMain.KensaClass.PassWd = cls.PassWd
				frmMain.KensaClass.UseProxy = cls.UseProxy
				frmMain.KensaClass.ProxyHost = cls.ProxyHost
				frmMain.KensaClass.ProxyPort = cls.ProxyPort
				frmMain.KensaClass.SaveDir = cls.SaveDir
				frmMain.KensaClass.TempDir = cls.TempDir
				frmMain.KensaClass.YCtgyUpdate = cls.YCtgyUpdate
				frmMain.KensaClass.RCtgyUpdate = cls.RCtgyUpdate

				fs.Close()
				re = True
			End If
		Catch
			If IsNothing(fs) = False Then
				fs.Close()
			End If
			re = False
		End Try
		Return re
	End Function

	Public Function IniWriter() As Boolean
		cls.UserName = frmMain.KensaClass.UserName
		cls.PassWd = frmMain.KensaClass.PassWd
		cls.UseProxy = frmMain.KensaClass.UseProxy
		cls.ProxyHost = frmMain.KensaClass.ProxyHost
		cls.ProxyPort = frmMain.KensaClass.ProxyPort
		cls.SaveDir = frmMain.KensaClass.SaveDir
		cls.TempDir = frmMain.KensaClass.TempDir
		cls.YCtgyUpdate = frmMain.KensaClass.YCtgyUpdate
		cls.RCtgyUpdate = frmMain.KensaClass.RCtgyUpdate

		'XmlSerializerオブジェクトの作成
		Dim xsr As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(ConfigClass))
		' FileMode.Create replaces any existing file, so the whole file is rewritten from cls on
		' each save.
		Dim fs As New System.IO.FileStream( _
			CurDir() & "\" & ConfigFile, _
			System.IO.FileMode.Create)
		xsr.Serialize(fs, cls)
		fs.Close()
	End Function

End Class
