' Holds constants and a few shared fields used across the library: the main window title, error
' codes, data file names, settings keys and the category range.
Option Strict Off
Option Explicit On

Imports SJVars.clsShared

Namespace RMPLibrary
Public Module modRMP2Constants
	Const Modulename As String = "modConstants"
	Public Const MainWindowTitle As String = "Remind Me Please 2 - Lorbeto Software"
	Public Const rmpFileNotFoundError As Integer = 13000
	Public Const rmpObjectNotCreatedError As Integer = 13001
	Public Const rmpDatabaseNameNotSet As Integer = 13002
	Public Const rmpRecordNotFoundError As Integer = 23002

	Public Const RevisionLetter As String = ""

	Public Const NOT_FOUND As Integer = -1

    ''' <summary>
    ''' Each event store has a .dat and an .xml file name.
    ''' </summary>
    Public Const OPTIONS_FILE As String = "Rmp.ini"
    Public Const EVENT_FILE As String = "Events.dat"
    Public Const EXPIRED_FILE As String = "Expired.dat"

    Public Const EVENT_FILE_XML As String = "Events.xml"
    Public Const EXPIRED_FILE_XML As String = "Expired.xml"

    ''' <summary>
    ''' These fields are writable and stay empty until other code assigns them.
    ''' </summary>
    Public DBFilename As String

    Public ExpiredFilename As String
    Public SharedFileNoPath As String
	
	Public Const rmpOwnerString As String = "Owner"
	''' <summary>
	''' Keys passed to cSettings; DefaultWavFile reads and writes the sound file path under
	''' rmpWavFile.
	''' </summary>
	Public Const rmpWavFile As String = "WavFile"
	Public Const rmpNetworked As String = "Networked"
	Public Const rmpNoSounds As String = "NoSounds"
	Public Const rmpNotSet As String = "Not Set"
	
    ''' <summary>
    ''' Categories are numbered 1 to 20, and 0 is reserved for all categories at once.
    ''' </summary>
    Public Const FirstCat As Integer = 1
    Public Const LastCat As Integer = 20
    Public Const rmpAllCategories As Integer = 0
    Public RunningAsExe As Boolean = False
End Module
End Namespace
