' Exposes exports of one native library as Shared P/Invoke methods whose empty bodies are never
' run, because every call goes straight to the export. Nearly every argument crosses by reference,
' so the native code can read and overwrite the caller's Single, Double, Integer, Long and Boolean
' variables. String arguments cross as ANSI buffers together with a separate ByVal length. Several
' exports are declared more than once with different integer widths, and VB overload resolution
' picks the declaration from the argument types. The class has no fields, so any state kept
' between calls lives inside the loaded native module, which every caller in the process shares.
Imports System.Runtime.InteropServices


''' <summary>
''' All members are Shared and the DLL loads lazily. A missing TeltavelTheBest.dll raises
''' DllNotFoundException at the first call into this class, not when the program starts.
''' </summary>
Public Class TeltavelTheBest


#Region "DLL Teltavel"


    ''' <summary>
    ''' Only argument position and type reach the native side, not the VB parameter names, so
    ''' reordering or retyping parameters here silently changes what the export receives;
    ''' ExactSpelling also means the export must exist under exactly this name and case.
    ''' </summary>
    <DllImport("TeltavelTheBest.Dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DATISCAMBIO(ByRef VET As Double)
    End Sub


    ''' <summary>
    ''' The native code gets the address of the caller's Double, so any value it writes is seen in
    ''' that variable once the call returns.
    ''' </summary>
    <DllImport("TeltavelTheBest.Dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GRIGLIADATI(ByRef Val3 As Double)
    End Sub


    <DllImport("TeltavelTheBest.Dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GRIGLIAPASSI(ByRef Val1 As Double)
    End Sub

    ''' <summary>
    ''' Both Doubles go by reference, so the export may update either or both of them.
    ''' </summary>
    <DllImport("TeltavelTheBest.Dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub FLUIDDATA(ByRef Conc As Double, ByRef Press As Double)
    End Sub

    ''' <summary>
    ''' Integer parameters are 32-bit and Double parameters are 64-bit; five of each are passed, in
    ''' the order shown, and that order must match the native signature exactly.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PROPTHPHMXSH(ByRef INDFL As Integer, ByRef ILAER As Integer, ByRef IG As Integer, ByRef temp As Double, ByRef Tfreeze As Double, ByRef Conc As Double, ByRef Press As Double, ByRef Pthout As Double, ByRef ier As Integer, ByRef j As Integer)
    End Sub

    ''' <summary>
    ''' This overload binds the same export as the INIZAPPLI taking Long further down; an Integer
    ''' argument selects this one and sends a pointer to a 4-byte value.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZAPPLI(ByRef IndiceAppli As Integer)
    End Sub

    ''' <summary>
    ''' Shares its export with the GLOBALDLL overload taking a Long code; an Integer variable
    ''' selects this declaration, so the code arrives as a 4-byte value.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GLOBALDLL(ByRef ICODE As Integer, ByRef m_VV1 As Double, ByRef m_VV2 As Double)
    End Sub

    ''' <summary>
    ''' VBByRefStr passes the String as an ANSI character buffer and copies any native changes back
    ''' into the caller's variable; the length goes as a plain ByVal Integer rather than a pointer.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZPATH(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef apth As String, ByVal length As Integer)
    End Sub

    ''' <summary>
    ''' Mixed-case export name; because ExactSpelling is set and export lookup is case-sensitive,
    ''' renaming this method breaks the binding unless an EntryPoint is added.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DammiPerditaInGradi(ByRef INDLATO As Integer, ByRef INDFLUIDO As Integer, ByRef Temperatura As Double, ByRef PerditeDiCarico As Double, ByRef PdCInGradi As Double)
    End Sub

    ''' <summary>
    ''' Takes no arguments and returns nothing, so whatever it does is confined to the native module
    ''' and is invisible in managed values.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub AZZFLG()
    End Sub

    ''' <summary>
    ''' ICODE here is a VB Long (8 bytes), unlike the Integer code in the first GLOBALDLL overload,
    ''' so a caller holding an Integer code must widen it before calling.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GEOMETRICDATA(ByRef ICODE As Long, ByRef m_VV1 As Double, ByRef m_VV5 As Double)
    End Sub


#End Region

#Region "DLL Core Teltavel"


    ''' <summary>
    ''' Side and fluid indices are 64-bit Long; REFR1 below binds this same export under another
    ''' managed name.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub REFR(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef V1 As Double, ByRef V2 As Double)
    End Sub

    ''' <summary>
    ''' The two Booleans use default marshaling as 4-byte values where nonzero means True, copied
    ''' back after the call; the file name goes as an ANSI buffer and its length as ByVal Integer.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZFLUIDO(ByRef Indfl As Integer, ByRef INDLATO As Integer, ByRef GIN As Boolean, ByRef bNGL As Boolean, ByRef ier As Integer, <MarshalAs(UnmanagedType.VBByRefStr)> ByRef filename As String, ByVal Lenght As Integer)
    End Sub

    ''' <summary>
    ''' Four Doubles follow a Boolean and two Integers; all seven are by reference, so the X and Y
    ''' limits can be filled in by the native side.
    ''' </summary>
    <DllImport("TeltavelTheBest.Dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub RPAR(ByRef INDFL As Integer, ByRef INDLATO As Integer, ByRef GIN As Boolean, ByRef XMin As Double, ByRef XMax As Double, ByRef Ymin As Double, ByRef Ymax As Double)
    End Sub

    ''' <summary>
    ''' All nine arguments are 32-bit Single, so passing Double variables would not compile against
    ''' this signature without narrowing them first.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub REYNOLDS(ByRef VelFrontAria As Single, ByRef PassoTubi As Single, ByRef PassoRanghi As Single, ByRef DiamEstTubo As Single, ByRef SpessGhiaccio As Single, ByRef SpessAletta As Single, ByRef NrAletteMetro As Single, ByRef DensitaAria As Single, ByRef MyReynolds As Single)
    End Sub

    ''' <summary>
    ''' The result is returned as a VB Long, a 64-bit integer, while both arguments go as Double by
    ''' reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function C06(ByRef VVV3 As Double, ByRef VVV4 As Double) As Long
    End Function

    ''' <summary>
    ''' This function and the six PRO and PROP functions after it share one shape: four Singles by
    ''' reference and a 32-bit Integer result, but the position of each Single differs between them,
    ''' so arguments must follow each declaration rather than a shared pattern.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PROP5(ByRef T1 As Single, ByRef UM As Single, ByRef p1 As Single, ByRef DN As Single) As Integer
    End Function

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PRO12(ByRef T1 As Single, ByRef UM As Single, ByRef P1 As Single, ByRef T2 As Single) As Integer
    End Function

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PRO11(ByRef T1 As Single, ByRef T2 As Single, ByRef p1 As Single, ByRef UM As Single) As Integer
    End Function

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PROP4(ByRef T1 As Single, ByRef UM As Single, ByRef p1 As Single, ByRef XS As Single) As Integer
    End Function

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PRO13(ByRef T1 As Single, ByRef UM As Single, ByRef p1 As Single, ByRef TR As Single) As Integer
    End Function

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PROPUS(ByRef T1 As Single, ByRef UM As Single, ByRef p1 As Single, ByRef T2 As Single) As Integer
    End Function

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function PROP1(ByRef T1 As Single, ByRef UM As Single, ByRef p1 As Single, ByRef XS As Single) As Integer
    End Function

    ''' <summary>
    ''' The error argument is a 64-bit Long by reference, next to four Singles.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub VOLUMEMOLARE(ByRef Pr As Single, ByRef Tc As Single, ByRef Umr As Single, ByRef Vm As Single, ByRef IER As Long)
    End Sub

    ''' <summary>
    ''' The Long indices are passed as 8-byte values; T1 and CL are Singles, so each can be read and
    ''' written by the native side.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub CALEN(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef T1 As Single, ByRef CL As Single)
    End Sub

    ''' <summary>
    ''' IG is a 32-bit Integer while the five values before it are Singles; all six go by reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PROPA(ByRef T1 As Single, ByRef UM As Single, ByRef p1 As Single, ByRef H1 As Single, ByRef D1 As Single, ByRef IG As Integer)
    End Sub


#End Region

#Region "DLL EBILTER"

    ''' <summary>
    ''' Twenty arguments: six Longs (ILA, IUN, ITIP, NSCAMBP, ier, J) and fourteen Singles, all by
    ''' reference and in fixed positional order.
    ''' </summary>
    <DllImport("TeltavelTheBest.DLL", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub EBILTER(ByRef ILA As Long, ByRef IUN As Long, ByRef ITIP As Long, ByRef QF As Single, ByRef G2 As Single, ByRef WP As Single, ByRef TMIN As Single, ByRef TMOUT As Single, ByRef TFIF As Single, ByRef TFOUT As Single, ByRef CALSP As Single, ByRef CASP2 As Single, ByRef TEVAP As Single, ByRef TCOND As Single, ByRef DTSOTT As Single, ByRef DTSURR As Single, ByRef TSAT As Single, ByRef NSCAMBP As Long, ByRef ier As Long, ByRef J As Long)
    End Sub


    ''' <summary>
    ''' Every one of the twenty parameters is Single, including those whose names begin with I, so
    ''' callers pass floating-point variables in every position.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PARIAN(ByRef Itipo As Single, ByRef PATU As Single, ByRef De As Single, ByRef SPAL As Single, ByRef NALM As Single, ByRef PARA As Single, ByRef ALTBA As Single, ByRef LUNBA As Single, ByRef PORAR As Single, ByRef NRAN As Single, ByRef densa As Single, ByRef PA As Single, ByRef PA1 As Single, ByRef SPESG As Single, ByRef IFATD As Single, ByRef FA04 As Single, ByRef F8 As Single, ByRef IFACO As Single, ByRef Rap As Single, ByRef ALTALA As Single)
    End Sub


    ''' <summary>
    ''' Thirteen Singles by reference; the last position, PDCW, is the final slot the native side
    ''' can write into.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PCLTNG(ByRef Portata As Single, ByRef NCircuiti As Single, ByRef De As Single, ByRef TempMedia As Single, ByRef PercGlicole As Single, ByRef Glicole As Single, ByRef Densita As Single, ByRef Viscosita As Single, ByRef LungEquivalente As Single, ByRef fatRidAumSup As Single, ByRef fatPdCTubo As Single, ByRef fatInclinazione As Single, ByRef PDCW As Single)
    End Sub


#End Region

#Region "DLL Fascicolo"

    ''' <summary>
    ''' Three Doubles in and a 64-bit Long out, in the same form as C06.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Function C08(ByRef VV1 As Double, ByRef VV2 As Double, ByRef VV3 As Double) As Long
    End Function

#End Region

#Region "DLL Tubi Coassiali"

    ''' <summary>
    ''' Second binding of INIZAPPLI; a Long argument selects this overload, which passes a pointer
    ''' to an 8-byte value to the same export as the Integer overload.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZAPPLI(ByRef IndiceAppli As Long)
    End Sub

    ''' <summary>
    ''' The inverse pairing to TempPress: here Press comes before the two temperatures, and all
    ''' three Doubles go by reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PressTemp(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef Press As Double, ByRef Tbubble As Double, ByRef Tdew As Double)
    End Sub

    ''' <summary>
    ''' Same argument layout as PressTemp, with one temperature followed by two pressures.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub TempPress(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef temp As Double, ByRef Pbubble As Double, ByRef Pdew As Double)
    End Sub

    ''' <summary>
    ''' Binds the same export as the Integer-code GLOBALDLL above; a Long code variable resolves
    ''' here.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GLOBALDLL(ByRef ICODE As Long, ByRef VV1 As Double, ByRef VV2 As Double)
    End Sub

    ''' <summary>
    ''' Two Singles and a 64-bit Long, all by reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PDCDISTRIB(ByRef VV1 As Single, ByRef PDC As Single, ByRef ier As Long)
    End Sub

    ''' <summary>
    ''' Mixes Single and Double in one signature: t1 and t2 are 4-byte values and Vin is an 8-byte
    ''' one.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub TABLEPLATE(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef t1 As Single, ByRef t2 As Single, ByRef Vin As Double)
    End Sub


#End Region


#Region "DLL TubeFins"

    ''' <summary>
    ''' This call and the three INIZAPPLI variants below each take one Boolean by reference,
    ''' marshaled as a 4-byte value, so the native side can also change the caller's flag.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZAPPLIPHE(ByRef ResetBil As Boolean)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZAPPLISHELL(ByRef ResetBil As Boolean)
    End Sub


    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZAPPLICOAX(ByRef ResetBil As Boolean)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZAPPLITUBE(ByRef ResetBil As Boolean)
    End Sub

    ''' <summary>
    ''' The native side can overwrite the string's characters and the change is copied back, so the
    ''' String passed in sets the size of the buffer the export sees; lung is a ByVal 64-bit Long.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub RESTITUISCIGUID(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef guid As String, ByVal lung As Long)
    End Sub

    ''' <summary>
    ''' Overloads the INIZPATH taking an Integer length; passing a Long length selects this one,
    ''' which sends the length as 8 bytes by value.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZPATH(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef path As String, ByVal lung As Long)
    End Sub

    ''' <summary>
    ''' Same string marshaling as INIZPATH; any text the export writes reaches the caller's variable
    ''' only through the VBByRefStr copy-back.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub READPATH(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef path As String, ByVal lung As Long)
    End Sub


    ''' <summary>
    ''' This declaration and the five after it share one shape, an ANSI string buffer by reference
    ''' plus a ByVal Long length, and differ only in the export they bind.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub CONNENAME(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef file_path As String, ByVal lung As Long)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PIASTRENAME(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef file_path As String, ByVal lung As Long)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DFASCNAME(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef file_path As String, ByVal lung As Long)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PARAMPIAS(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef file_path As String, ByVal lung As Long)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub COAXNAME(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef file_path As String, ByVal lung As Long)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub TUBENAME(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef file_path As String, ByVal lung As Long)
    End Sub

    ''' <summary>
    ''' A single 64-bit Long by reference, which the export may read, write or both.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PASSAGGI(ByRef npassaggitubi As Long)
    End Sub

    ''' <summary>
    ''' Same one-Long-by-reference shape as PASSAGGI.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub RESTITUISCIKL(ByRef diam_id As Long)
    End Sub

    ''' <summary>
    ''' Fifteen arguments: six Longs (LAUTO, K, ILAY, NPASI, NPAS1, IER) and nine Singles, all by
    ''' reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DFAUTO(ByRef LAUTO As Long, ByRef K As Long, ByRef DFASC As Single, ByRef DIAM As Single, ByRef DFT As Single, ByRef ANT As Single, ByRef ILAY As Long, ByRef RAP As Single, ByRef NPASI As Long, ByRef NPAS1 As Long, ByRef DEXTTUBO As Single, ByRef DINTTUBO As Single, ByRef DFORO As Single, ByRef S2 As Single, ByRef IER As Long)
    End Sub


#End Region


#Region "InitDLLFascicoli"

    ''' <summary>
    ''' This and the next two initializers take no arguments, so their only effects are inside the
    ''' native module.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZFASCI()
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZCOAX()
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INIZTUBE()
    End Sub


#End Region


#Region "Bilanci"

    ''' <summary>
    ''' Twenty-four arguments: four Longs, nineteen Singles and a final ier declared as a 32-bit
    ''' Integer rather than the Long used for the other integer slots.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub BILARI(ByRef Itip As Long, ByRef Qf As Single, ByRef Porar As Single, ByRef Tain As Single, ByRef Taout As Single, ByRef Umin As Single, ByRef Umout As Single, ByRef Press As Single, ByRef IDensa As Long, ByRef Densa As Single, ByRef Wp As Single, ByRef Tmin As Single, ByRef Tmout As Single, ByRef Calsp As Single, ByRef Densw As Single, ByRef Icofl As Long, ByRef perc As Single, ByRef TEvaporazione As Single, ByRef CalLatente As Single, ByRef TSat As Single, ByRef PSat As Single, ByRef IDB As Long, ByRef DELTA As Single, ByRef ier As Integer)
    End Sub

    ''' <summary>
    ''' The length goes as a ByVal Integer here but as a ByVal Long in TUBOCALCE, even though the
    ''' string marshaling is the same.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub TUBOCALC(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Filename As String, ByVal length As Integer)
    End Sub

    ''' <summary>
    ''' Same string marshaling as TUBOCALC, but this export is distinct and its length argument is
    ''' 64-bit.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub TUBOCALCE(<MarshalAs(UnmanagedType.VBByRefStr)> ByRef Filename As String, ByVal length As Long)
    End Sub

    ''' <summary>
    ''' Same argument layout as the Long-code GLOBALDLL: a Long code and two Doubles, all by
    ''' reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub BIGMATR(ByRef ICODE As Long, ByRef VV1 As Double, ByRef VV2 As Double)
    End Sub

#End Region


#Region "Errori e parametri"

    ''' <summary>
    ''' One 64-bit Long by reference. Since every declaration sets SetLastError,
    ''' Marshal.GetLastWin32Error after any call here returns the Win32 error code saved right after
    ''' that call, which is separate from this argument.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DAMMIERR(ByRef ier As Long)
    End Sub

    ''' <summary>
    ''' A single Double by reference, the same shape as DATISCAMBIO.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PARAMELSA(ByRef VV3 As Double)
    End Sub


#End Region


#Region "Funzioni Refrigeranti"

    ''' <summary>
    ''' EntryPoint points this method at the REFR export, so REFR1 and REFR call the same native
    ''' code with identical argument layouts.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", EntryPoint:="REFR", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub REFR1(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef V1 As Double, ByRef V2 As Double)
    End Sub

    ''' <summary>
    ''' EntryPoint binds the NEWREFR export, and its argument layout is the same as REFR.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", EntryPoint:="NEWREFR", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub NEWREFR1(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef V1 As Double, ByRef V2 As Double)
    End Sub

    ''' <summary>
    ''' Uses the same two-Long, two-Double layout as REFR but binds its own export.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub REFRMF(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef V1 As Double, ByRef V2 As Double)
    End Sub

    ''' <summary>
    ''' Four Longs are followed by a Double and three Singles, so mixing up VIn with the Single
    ''' temperature or pressure slots changes the byte width passed.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GLIDE(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef ICal As Long, ByRef Ind As Long, ByRef VIn As Double, ByRef TempIng As Single, ByRef PresAss As Single, ByRef GlideGr As Single)
    End Sub


    ''' <summary>
    ''' This export and the four after it share the REFR layout of two Long indices and two Doubles.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub SSPOINTDLL(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT3 As Double)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub SPOINTH(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT3 As Double)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DammiTdewCond(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT3 As Double)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DammiTdewEvap(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT3 As Double)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub SINGLEPOINT(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT3 As Double)
    End Sub

    ''' <summary>
    ''' Eighteen arguments: two Long indices followed by sixteen Singles, all by reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PARVAPO(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TCOND As Single, ByRef PRESS As Single, ByRef TSURR As Single, ByRef TSOTT As Single, ByRef DNLIQ As Single, ByRef CSLIQ As Single, ByRef CTLIQ As Single, ByRef VSLIQ As Single, ByRef DNGAS As Single, ByRef CSGAS As Single, ByRef CTGAS As Single, ByRef VSGAS As Single, ByRef ENTVAPSATURO As Single, ByRef ENTLIQSATURO As Single, ByRef ENTVAPSURR As Single, ByRef ENTLIQSOTT As Single)
    End Sub


    ''' <summary>
    ''' ILATO and IFASE are Longs placed after the two Singles, so a caller must pass Long variables
    ''' in those slots.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub DAMMIFASE(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TI As Single, ByRef PI As Single, ByRef ILATO As Long, ByRef IFASE As Long)
    End Sub


    ''' <summary>
    ''' This and the next two curve exports use the two-Long, two-Double layout.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub CURVASATURA(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT2 As Double)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub CURVAENTROPIA(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT2 As Double)
    End Sub

    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub CurvaTemperatura(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TT1 As Double, ByRef TT2 As Double)
    End Sub


    ''' <summary>
    ''' Twenty arguments: two Long indices and eighteen Singles by reference.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PROPVA(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef TCOND As Single, ByRef Press As Single, ByRef TSURR As Single, ByRef TSOTT As Single, ByRef H4 As Single, ByRef H2 As Single, ByRef CALEV As Single, ByRef H6 As Single, ByRef H1 As Single, ByRef VISCL As Single, ByRef CONDL As Single, ByRef CASPL As Single, ByRef DENSL As Single, ByRef VISCG As Single, ByRef CONDG As Single, ByRef CASPG As Single, ByRef DENSG As Single, ByRef TENS As Single)
    End Sub

    ''' <summary>
    ''' Takes nothing and returns nothing, like AZZFLG.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub AZZMFL()
    End Sub

    ''' <summary>
    ''' VETTINFO is one Single by reference; the export sees only the address of the variable
    ''' passed.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub INFOFLUIDO(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef VETTINFO As Single)
    End Sub

    ''' <summary>
    ''' Twenty-six arguments; unlike PROPVA, its side and fluid indices are 32-bit Integers, so Long
    ''' variables from PROPVA calls cannot be reused here without narrowing.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PROPVAE(ByRef INDLATO As Integer, ByRef INDFLUIDO As Integer, ByRef TEVAP As Single, ByRef PRESS As Single, ByRef TSURR As Single, ByRef TSOTT As Single, ByRef H4 As Single, ByRef H2 As Single, ByRef CALEV As Single, ByRef H6 As Single, ByRef H1 As Single, ByRef VISCLV As Single, ByRef CONDL As Single, ByRef CASPL As Single, ByRef DENSL As Single, ByRef VISCG As Single, ByRef CONDG As Single, ByRef CASPG As Single, ByRef DENSG As Single, ByRef TENS As Single, ByRef TVAP As Single, ByRef GAMMAV As Single, ByRef PM As Single, ByRef PR As Single, ByRef BETAC As Single, ByRef ALFATHC As Single)
    End Sub

    ''' <summary>
    ''' Two Long indices and two Singles, a shorter form of the GLIDE layout.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub GLIDEP(ByRef INDLATO As Long, ByRef INDFLUIDO As Long, ByRef PresAss As Single, ByRef GlideGr As Single)
    End Sub

    ''' <summary>
    ''' Two Singles by reference, the same shape as PSL below, which binds a different export.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub TSL(ByRef T1 As Single, ByRef p1 As Single)
    End Sub

    ''' <summary>
    ''' Same two-Single layout as TSL; only the export name tells the two apart.
    ''' </summary>
    <DllImport("TeltavelTheBest.dll", ExactSpelling:=True, CharSet:=CharSet.Ansi, SetLastError:=True)>
    Public Shared Sub PSL(ByRef T1 As Single, ByRef p1 As Single)
    End Sub


#End Region

End Class
