#Region "Imports"

Imports System
Imports System.ComponentModel
Imports System.Drawing
Imports System.IO

#End Region

Namespace MIROVAN.UtilityLibrary

    ''' <summary>
    ''' The LicenseProvider attribute tells LicenseManager which provider checks this class. The
    ''' check itself runs in the shared constructor, so it happens once, the first time either
    ''' shared function is called.
    ''' </summary>
    <LicenseProvider(GetType(LicensingTypes.LicenseKeyProvider))> _
Public Class FileFunctions

    ''' <summary>
    ''' Validates the component licence
    ''' </summary>
    ''' <remarks></remarks>
    Shared Sub New()
        ' This runs before the validation call and keeps that order on the first touch of the
        ' class. Anything it prepares is therefore in place before the provider is asked for a
        ' licence.
        Bootstrap.LicenseBootstrap.Initialize()
        ' When no valid licence is granted, Validate throws a LicenseException. Because the throw
        ' happens inside a shared constructor, callers see a TypeInitializationException instead.
        ' The class then stays unusable for the rest of the application domain, and later calls
        ' fail the same way.
        LicenseManager.Validate(GetType(FileFunctions))
    End Sub

#Region "Public Functions"

    ''' <summary>
    ''' Removes a specific attribute from the file or folder attributes
    ''' </summary>
    ''' <param name="attributes">The complete attributes of a file or folder object</param>
    ''' <param name="attributesToRemove">The attribute to remove</param>
    ''' <returns>The attributes with the specified attribute removed</returns>
    ''' <remarks>Test before assigning, sometimes this does not function correctly</remarks>
    Public Shared Function RemoveAttribute(ByVal attributes As FileAttributes, ByVal attributesToRemove As FileAttributes) As System.IO.FileAttributes
        ' This clears only the bits set in the mask and leaves the others alone. For example,
        ' ReadOnly plus Hidden is 1 Or 2 = 3; removing Hidden gives 3 And Not 2 = 1, which is
        ' ReadOnly. A mask may hold several flags at once. Removing a flag that is not present
        ' returns the input unchanged.
        Return attributes And Not attributesToRemove
    End Function

    ''' <summary>
    ''' Checks that a file has a text extension
    ''' </summary>
    ''' <param name="extension">The file extension to check</param>
    ''' <returns>If the file is a text file extension</returns>
    ''' <remarks>http://msdn.microsoft.com/en-us/library/bb669090.aspx</remarks>
    Public Shared Function IsTextFileExtension(ByVal extension As String) As Boolean
        ' Nothing short-circuits through AndAlso to False, and an empty string matches no entry.
        ' Each test is an ordinal, case-insensitive match on the whole string, so ".TXT" passes.
        ' The leading dot is required: "txt", " .txt" and ".txt.bak" all return False, because
        ' nothing is trimmed or split. Input should be in the dotted form that Path.GetExtension
        ' produces.
        Return (extension IsNot Nothing AndAlso _
                (extension.Equals(".txt", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".json", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".xml", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".dtd", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".csv", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".ini", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".prefs", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".asc", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".cvs", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".reg", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".ralcaps", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".mirovan", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".cells", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".con", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".rules", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".tiles", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".rude", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".raltiles", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".pl1", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".ncf", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".ralpc", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".psx", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".ralcells", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".sln", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".spu", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".ification", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".quality", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".r9", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".h07", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".rej", StringComparison.OrdinalIgnoreCase) OrElse _
                extension.Equals(".capt", StringComparison.OrdinalIgnoreCase)))
    End Function

#End Region

End Class
End Namespace
