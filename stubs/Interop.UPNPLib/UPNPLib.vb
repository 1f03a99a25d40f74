' Stand-in for Interop.UPNPLib.dll, the COM interop assembly of Windows' UPnP library (upnp.dll),
' which can't be had here. The player calls none of its members: frmPlayer only checks that the
' file lies beside DAmp.exe, so this assembly holds nothing.
