' Stand-in for the COM Microsoft Scripting Runtime (scrrun.dll) FileSystemObject: only the list of
' drives with their letter and type, which the lock and unlock handlers read. Written from those
' callers; the drives come from System.IO.DriveInfo.
Imports System.Collections.Generic
Imports System.IO

Namespace Scripting

    Public Enum DriveTypeConst
        UnknownType = 0
        Removable = 1
        Fixed = 2
        Remote = 3
        CDRom = 4
        RamDisk = 5
    End Enum

    Public Class Drive
        Private m_DriveLetter As String
        Private m_DriveType As DriveTypeConst

        Friend Sub New(ByVal info As DriveInfo)
            ' "C" of "C:\"; a Unix mount point such as "/" gives its first character.
            m_DriveLetter = info.Name.Substring(0, 1)
            Select Case info.DriveType
                Case IO.DriveType.Removable
                    m_DriveType = DriveTypeConst.Removable
                Case IO.DriveType.Fixed
                    m_DriveType = DriveTypeConst.Fixed
                Case IO.DriveType.Network
                    m_DriveType = DriveTypeConst.Remote
                Case IO.DriveType.CDRom
                    m_DriveType = DriveTypeConst.CDRom
                Case IO.DriveType.Ram
                    m_DriveType = DriveTypeConst.RamDisk
                Case Else
                    m_DriveType = DriveTypeConst.UnknownType
            End Select
        End Sub

        Public ReadOnly Property DriveLetter() As String
            Get
                Return m_DriveLetter
            End Get
        End Property

        Public ReadOnly Property DriveType() As DriveTypeConst
            Get
                Return m_DriveType
            End Get
        End Property
    End Class

    Public Class FileSystemObject
        ''' <summary>The machine's drives, read afresh on each call.</summary>
        Public ReadOnly Property Drives() As IEnumerable(Of Drive)
            Get
                Dim list As New List(Of Drive)
                For Each info As DriveInfo In DriveInfo.GetDrives()
                    list.Add(New Drive(info))
                Next
                Return list
            End Get
        End Property
    End Class

End Namespace
