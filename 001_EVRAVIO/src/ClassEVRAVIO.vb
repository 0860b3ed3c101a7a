''' <summary>
''' Holds one hundred hooks with the same signature. The class keeps no fields, so every instance
''' behaves the same and calls carry no state from one hook to the next. The hooks are instance
''' members rather than Shared, so a caller needs an instance of the class. The parameters have no
''' As clause, which makes them Object and only compiles with Option Strict Off; turning it on would
''' reject every declaration below.
''' </summary>
Public Class ClassEVRAVIO

    ''' <summary>
    ''' Only var01 is required; var02 through var10 fall back to the Integer 0 when omitted. Because
    ''' of that default, the hook cannot tell an omitted argument from a caller passing 0. Optional
    ''' defaults are compiled into each calling site, so changing a default here only reaches
    ''' callers after they are rebuilt. Adding, removing or reordering parameters changes the
    ''' signature every caller binds to, so keep all hooks at this same shape of one required value
    ''' and nine optional ones.
    ''' </summary>
    Public Function EVRAVIO_001(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean
        ' MsgBox is modal and blocks the calling thread until someone dismisses it, so a host that
        ' calls this hook waits on user input. Its result is ignored, so any button leads to the
        ' same return. The text is the hook's own name, which shows which numbered entry point was
        ' reached.
        MsgBox("EVRAVIO_001")
        ' The hook reports success whatever arguments arrive, including Nothing for var01, and
        ' only once the message box has closed.
        Return True
    End Function

    ''' <summary>
    ''' This hook and every later one up to EVRAVIO_100 ignore all ten arguments and have no side
    ''' effects. Callers that branch on the result never see False from any of them. Because the
    ''' parameters are ByVal, assigning to one inside a hook never changes the caller's variable. An
    ''' object passed by reference type is still the caller's own object, so changing its members
    ''' would be visible to the caller.
    ''' </summary>
    Public Function EVRAVIO_002(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' This keeps the success contract the host relies on. A hook that starts returning False
        ' or throwing changes the caller's flow, even though the signature stays the same.
        Return True
    End Function

    ''' <summary>
    ''' Named arguments let a caller fill any slot: EVRAVIO_003(x, var05:=7) arrives with var05
    ''' holding 7, while var02 to var04 and var06 to var10 hold the Integer 0. Renaming a parameter
    ''' breaks every caller that uses its name, even though the positional shape stays the same.
    ''' </summary>
    Public Function EVRAVIO_003(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' Like every hook after EVRAVIO_001, this body returns as soon as it is entered, so the
        ' caller never waits on a dialog here.
        Return True
    End Function

    ''' <summary>
    ''' Passing Nothing on purpose for an optional slot is not the same as leaving it out. The hook
    ''' then receives Nothing, not 0, for that parameter. No body reads its parameters, so both
    ''' cases currently end the same way.
    ''' </summary>
    Public Function EVRAVIO_004(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' If this Return were removed, the function would reach End Function and yield the default
        ' Boolean value, False. Every caller that branches on the result would then take its
        ' failure path.
        Return True
    End Function

    Public Function EVRAVIO_005(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' None of the parameters declares a type, so arguments are boxed into Object and keep their
    ''' own type. An omitted var02 holds an Integer 0. A caller passing 0L gives var02 a Long, and a
    ''' caller passing text gives it a String.
    ''' </summary>
    Public Function EVRAVIO_006(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' Converting this result with CInt gives -1, the Visual Basic numeric value of True.
        ' Convert.ToInt32 gives 1. A caller that stores the result as a number sees one or the
        ' other, depending on which conversion it uses.
        Return True
    End Function

    Public Function EVRAVIO_007(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Ten parameters is the whole shape. An early-bound call with eleven arguments fails to
    ''' compile, and a late-bound call with eleven fails at run time with a missing-member error
    ''' before the body is entered.
    ''' </summary>
    Public Function EVRAVIO_008(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' Writing Return Nothing here would also hand back False, because Nothing converts to the
        ' default value of the declared Boolean return type.
        Return True
    End Function

    Public Function EVRAVIO_009(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' A call made through a variable typed Object is resolved by name at run time under Option
    ''' Strict Off. A wrong hook number in such a call surfaces only when that line runs, not when
    ''' the caller compiles.
    ''' </summary>
    Public Function EVRAVIO_010(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_011(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The caller evaluates every argument expression before this body starts, even though no
    ''' argument is read here. A function call passed as var01 still runs in full, and any exception
    ''' it raises surfaces in the caller before a result exists.
    ''' </summary>
    Public Function EVRAVIO_012(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_013(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The method is not Overridable. A derived class that declares a member with this name only
    ''' shadows it, and a call made through a ClassEVRAVIO reference still runs this body and gets
    ''' True.
    ''' </summary>
    Public Function EVRAVIO_014(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_015(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' MethodInfo.Invoke does not fill in optional values from a short array. It needs an argument
    ''' array whose length matches all ten parameters, and a shorter array raises a parameter-count
    ''' exception before the body runs.
    ''' </summary>
    Public Function EVRAVIO_016(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_017(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' CallByName(instance, "EVRAVIO_018", CallType.Method, value) reaches this hook late-bound
    ''' through its name string. The optional parameters still take their defaults, as they would in
    ''' a direct call.
    ''' </summary>
    Public Function EVRAVIO_018(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_019(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' A Func(Of Object, Object, Object, Object, Object, Object, Object, Object, Object, Object,
    ''' Boolean) matches this signature. A call through such a delegate must supply all ten
    ''' arguments, because invoking a delegate does not apply optional defaults.
    ''' </summary>
    Public Function EVRAVIO_020(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' With a constant True result, If EVRAVIO_020(x) Then always takes its Then branch. flag
        ' AndAlso EVRAVIO_020(x) evaluates to whatever flag is, and it skips the hook entirely
        ' when flag is False.
        Return True
    End Function

    Public Function EVRAVIO_021(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_022(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' No hook reads or writes a field, so concurrent calls on one instance from several threads
    ''' exchange no data through that instance. Each call works only with its own ten parameter
    ''' slots.
    ''' </summary>
    Public Function EVRAVIO_023(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_024(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_025(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' A String passed in cannot be altered through the parameter. Reassigning the parameter only
    ''' rebinds the hook's local slot, and String offers no members that change its contents.
    ''' </summary>
    Public Function EVRAVIO_026(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_027(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_028(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' An array passed as var01 is the caller's own array. Writing one of its elements inside the
    ''' hook would show up in the caller, while assigning a new array to var01 would not.
    ''' </summary>
    Public Function EVRAVIO_029(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_030(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_031(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' A Structure passed in arrives as a boxed copy. Changing its fields through the parameter
    ''' would therefore never reach the caller's variable, unlike the members of a class instance.
    ''' </summary>
    Public Function EVRAVIO_032(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_033(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_034(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The class declares no constructor, so New ClassEVRAVIO() uses the implicit public
    ''' parameterless one. Any instance created that way serves this and every other hook
    ''' identically.
    ''' </summary>
    Public Function EVRAVIO_035(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' If a caller concatenates this result into text, it appears as the word True. For
        ' example, "ok:" & EVRAVIO_035(x) yields "ok:True".
        Return True
    End Function

    Public Function EVRAVIO_036(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_037(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_038(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Under Option Strict Off, a test such as var02 = 0 on an omitted argument compares the boxed
    ''' Integer 0 with 0 and gives True. The same test with a caller-supplied 0L is also True,
    ''' because late-bound comparison is numeric.
    ''' </summary>
    Public Function EVRAVIO_039(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_040(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_041(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_042(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The three-digit suffix keeps the hooks in numeric order when their names are sorted as text.
    ''' EVRAVIO_010 follows EVRAVIO_009, whereas unpadded names would put EVRAVIO_10 before
    ''' EVRAVIO_9.
    ''' </summary>
    Public Function EVRAVIO_043(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_044(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_045(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_046(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Every hook from EVRAVIO_002 to EVRAVIO_100 returns the same constant, so a caller cannot
    ''' tell from the result which of them ran. Only EVRAVIO_001 makes its entry visible, through
    ''' its message box.
    ''' </summary>
    Public Function EVRAVIO_047(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_048(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_049(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_050(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' If these parameters were changed to ByRef, assignments inside the hook would reach the
    ''' caller's variables. A literal argument would then be passed as a temporary, so only
    ''' variables would show the change.
    ''' </summary>
    Public Function EVRAVIO_051(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_052(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_053(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_054(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' An optional default must be a constant expression. A default here cannot be a new object or
    ''' a computed value, only a literal or a constant such as the 0 used throughout.
    ''' </summary>
    Public Function EVRAVIO_055(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_056(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_057(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Optional parameters must all follow the required ones, so a required parameter cannot be
    ''' added after var02. A call that leaves out var01 does not compile, because var01 has no
    ''' default.
    ''' </summary>
    Public Function EVRAVIO_058(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_059(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_060(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_061(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Without a ParamArray, an array argument is not spread across the slots. EVRAVIO_062(New
    ''' Object() {1, 2}) gives var01 the whole two-element array, and var02 keeps the default 0.
    ''' </summary>
    Public Function EVRAVIO_062(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_063(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_064(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_065(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' No arithmetic or conversion is applied to any argument. A very large Long or Decimal
    ''' therefore arrives unchanged and cannot overflow inside the hook.
    ''' </summary>
    Public Function EVRAVIO_066(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_067(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_068(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_069(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' With no instance state, reusing one instance for every call and creating a new instance per
    ''' call give identical results.
    ''' </summary>
    Public Function EVRAVIO_070(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_071(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_072(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_073(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' Named arguments may appear in any order. EVRAVIO_074(var10:=1, var01:=2) binds var01 to 2
    ''' and var10 to 1, and the slots between them take 0.
    ''' </summary>
    Public Function EVRAVIO_074(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_075(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_076(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_077(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The Public class and Public method make this hook callable from other assemblies that
    ''' reference this one, not only from code in the same project.
    ''' </summary>
    Public Function EVRAVIO_078(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_079(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_080(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_081(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The body does the same fixed work whatever is passed, so its cost does not grow with the
    ''' size of any argument. A large collection costs no more than 0, apart from what the caller
    ''' spends building it.
    ''' </summary>
    Public Function EVRAVIO_082(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_083(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_084(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_085(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' A late-bound call still gets back a Boolean, boxed in an Object. Comparing that result with
    ''' True gives True, and DirectCast(result, Boolean) succeeds.
    ''' </summary>
    Public Function EVRAVIO_086(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_087(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_088(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_089(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' If var02 were declared As Integer, passing the text "abc" would fail at the call site. Under
    ''' Option Strict Off, the implicit conversion of that String to Integer raises
    ''' InvalidCastException before the hook is entered.
    ''' </summary>
    Public Function EVRAVIO_090(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_091(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_092(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_093(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The type of an omitted argument follows its default literal. Changing a default from 0 to
    ''' 0.0 would make omitted slots arrive as Double rather than Integer.
    ''' </summary>
    Public Function EVRAVIO_094(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_095(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_096(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' The return type is Boolean, not Object, so even an early-bound caller with Option Strict On
    ''' on its side receives a typed value it can use without a cast.
    ''' </summary>
    Public Function EVRAVIO_097(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_098(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    Public Function EVRAVIO_099(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        Return True
    End Function

    ''' <summary>
    ''' This is the last of the hundred numbered hooks, EVRAVIO_001 through EVRAVIO_100. It uses the
    ''' same one-required, nine-optional shape, so any caller written against one hook can call
    ''' another by changing only the number.
    ''' </summary>
    Public Function EVRAVIO_100(ByVal var01, Optional ByVal var02 = 0, Optional ByVal var03 = 0, Optional ByVal var04 = 0, Optional ByVal var05 = 0, Optional ByVal var06 = 0, Optional ByVal var07 = 0, Optional ByVal var08 = 0, Optional ByVal var09 = 0, Optional ByVal var10 = 0) As Boolean

        ' This Return ends the class on the same success contract as EVRAVIO_001, but without the
        ' blocking dialog, so the final hook returns True immediately for any argument list.
        Return True
    End Function

End Class
