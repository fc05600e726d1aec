Imports System.Configuration
Imports System.IO

''' <summary>The site under test: a copy of the built site in site/, whose database the tests share with it.</summary>
Public Module TestSite

    ''' <summary>Deletes the database, so that the next call makes it anew from schema.sql.</summary>
    Public Sub FreshDatabase()
        File.Delete(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, ConfigurationManager.AppSettings("Database")))
    End Sub

End Module
