' Sets up the shared kdmcadlib object through its start, pass, library and activation calls, and
' sets ProvStartPDF to True only when both activation strings match their expected values; under
' On Error Resume Next, any mismatch just returns and leaves ProvStartPDF unchanged.
Imports kdmcadlib

Module ModulPDF

    Public DLLKDM As New kdmcadlibclass()

    Public DLLPut As String = ""

    Sub GetLib()

        On Error Resume Next

        Dim Act1 As String = ""
        Dim Act2 As String = ""

        DLLKDM.StartDLL("Start")

        DLLKDM.GetPass(446)
        DLLKDM.SetPass(763)

        DLLKDM.GetLib(CObj(475972))
        DLLKDM.SetLib(CObj(34861245))

        Act1 = DLLKDM.Activation(3, 7, 5, 4, 1)
        If (Act1 <> "ACTIVATION-CODE-PLACEHOLDER-1") Then Exit Sub

        Act2 = DLLKDM.GetKeyActivation
        If (Act2 <> "ACTIVATION-CODE-PLACEHOLDER-2") Then Exit Sub

        DLLKDM.GetAbout("Key")

        ProvStartPDF = True

    End Sub


End Module
