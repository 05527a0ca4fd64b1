' Shares one ResourceManager, built from the XVST type, for program-wide resource lookups.
Option Explicit On
Option Strict On

Public Module XVST
    Public mainres As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(XVST))
End Module
