Public Module DLL_DECLARES
End Module
