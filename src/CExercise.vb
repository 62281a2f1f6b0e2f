Option Strict Off
Option Explicit On

Imports Leadtools
Imports Leadtools.ImageProcessing
Imports System.Text.RegularExpressions
''' <summary>
''' Holds one exercise's prescription: sets, repetitions, weight, hold, rest and rate, with their
''' unit codes and unit texts. It loads that prescription from the library, from a protocol or from
''' a history record, writes it back, and formats it as printable text and images. Unit texts are
''' resolved against the lookup recordsets DsRep, DsTimes, DsWeight and DsTime, and printed phrases
''' against DsPrint. Each lookup rewinds the recordset it searches and leaves its cursor where the
''' scan stopped.
''' </summary>
Public Class CExercise
    Implements ICloneable

    Public PComment As Short
    Public Exercise_Counter As Short
    Public Exercise_Code As String
    Public Exercise_Short_Description As String
    Public Exercise_Description As String
    Public Common_Name As String
    Public Exercise_Text2 As String
    Public Exercise_Special_Instructions2 As String
    ''' <summary>
    ''' Sets, Repetitions, Weight, Rest, Hold, RateVal and Rate2 are kept as text. CalcTime,
    ''' SqlNumber and the numeric comparisons convert them implicitly under Option Strict Off, so a
    ''' value that is not a number fails only at the point where it is converted.
    ''' </summary>
    Public Sets As String
    Public Repetitions As String
    Public Times_Units As String
    ''' <summary>
    ''' Times_Code and the other *_Code fields hold lookup-table codes. GetFromDB sets -1 when there
    ''' is no code and GetDBHistory sets 0 when a unit text has no match. CalcTime only uses a code
    ''' above 0.
    ''' </summary>
    Public Times_Code As Short
    Public Weight As String
    Public Weight_Code As Short
    Public Weight_Units As String
    Public Rest As String
    Public Rest_Code As Short
    Public Rest_Units As String
    Public Hold As String
    Public Hold_Code As Short
    Public Hold_Units As String
    Public RateVal As String
    Public Rate2 As String
    Public Rate_Code As Short
    Public Rate_Units As String
    Public Alignment As String
    Public Picture As String
    Public Qualifier As Boolean = False
    Public Repetition_Code As Short
    Public Repetition_Units As String
    ''' <summary>
    ''' Conversion value of the matched DsTimes row. It is copied whenever Times_Code is resolved by
    ''' a loader or by the GRFrequency setter, and GetFromDB sets it to 0 when there is no times
    ''' code.
    ''' </summary>
    Public Frequency As Single
    Public Office_Code As String
    Public Update_Date As Date
    ''' <summary>
    ''' Single-letter program code, written with protocol and history rows. GetFromProtocolDB and
    ''' GetDBHistory overwrite it from the row read, and GetDBHistory turns "D" into "C".
    ''' </summary>
    Public Program As String = "M"
    ''' <summary>
    ''' -1 makes GetFromDB(Overwrite) and GetLangText read the library tables (Exercise_Text). Any
    ''' other value selects the Protocol rows with that Protocol_Counter.
    ''' </summary>
    Public ProtNum As Short = -1
    ''' <summary>
    ''' Position within the protocol. SaveToProtocolDB writes it as Exercise_Seq, GetFromProtocolDB
    ''' reads it back, and GetLangText uses it to find the protocol translation.
    ''' </summary>
    Public Seq As Short = 0
    ''' <summary>
    ''' When this is set, the exercise prints per pyramid row: GRSets and GRReps show "PYR",
    ''' GetPerformOnly writes one line per row, and SaveHistory stores 0 sets and 0 repetitions plus
    ''' one Pyramids row each.
    ''' </summary>
    Public Pyramids As CPyramids
    ''' <summary>
    ''' OriginalExerText and OriginalSpecialText keep the texts as stored, before any left/right
    ''' swap. The Left setter rebuilds the shown texts from them, and SaveHistory falls back to them
    ''' when re-reading fails to find a row.
    ''' </summary>
    Private OriginalExerText As String
    Private OriginalSpecialText As String
    Private OriginalExerText2 As String
    Private OriginalSpecialText2 As String
    ''' <summary>
    ''' Backing field of Language_Code. The loaders and Clone write it directly so that no
    ''' GetLangText query runs. Value 0 selects Exercise_Text and Exercise_Special_Instructions; any
    ''' other value selects the ...2 fields in GetInstructions, GetSpecialInstructions and
    ''' SaveToProtocolDB.
    ''' </summary>
    Private LanguageCode As Short = 0
    Private ExerciseText As String
    Private ExerciseSpecialInstructions As String
    Public UseCommonName As Boolean = False
    Public AquaLine As Short = -1
    Public CommonFlag As Boolean = False
    ''' <summary>
    ''' File names of the color pictures with Picture_Seq 1 to 4, filled by the three loaders. A
    ''' sequence number with no row keeps whatever value the field had before.
    ''' </summary>
    Public Image1 As String = ""
    Public Image2 As String = ""
    Public Image3 As String = ""
    Public Image4 As String = ""
    ''' <summary>
    ''' The first picture row flagged SearchPic goes to SearchPic1. Every later flagged row
    ''' overwrites SearchPic2, so SearchPic2 ends up with the last flagged row.
    ''' </summary>
    Public SearchPic1 As String = ""
    Public SearchPic2 As String = ""
    Public ReadOnly Property GRUp() As String
        Get
            Return ""
        End Get
    End Property
    Public ReadOnly Property GRDown() As String
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Unlike ExerciseName, this returns Common_Name whenever UseCommonName is set, even when
    ''' Common_Name is empty.
    ''' </summary>
    Public ReadOnly Property GRExercise() As String
        Get
            If UseCommonName Then
                Return Common_Name
            Else

                Return Exercise_Description
            End If
        End Get
    End Property
    ''' <summary>
    ''' A pyramid exercise reports "PYR" because its sets come from the pyramid rows. The setter
    ''' stores the text as given, without any check.
    ''' </summary>
    Public Property GRSets() As String
        Get
            If HasPyramids() Then
                Return "PYR"
            Else
                Return Sets.ToString
            End If
        End Get
        Set(ByVal Value As String)
            Sets = Value
        End Set
    End Property
    Public Property GRReps() As String
        Get
            If HasPyramids() Then
                Return "PYR"
            Else
                Return Repetitions.ToString
            End If
        End Get
        Set(ByVal Value As String)
            Repetitions = Value
        End Set
    End Property
    Public Property GRRepUnits() As String
        Get
            Return Repetition_Units
        End Get
        Set(ByVal Value As String)
            ' The value is a unit code given as text, not a description; a value IsNumber rejects
            ' is ignored. DsRep is scanned for a row with that Code in the current language. On a
            ' match, Repetition_Code and Repetition_Units (the row's description) are both set.
            ' With no match, the raw text, e.g. "7", becomes Repetition_Units and Repetition_Code
            ' keeps its old value.
            If Not IsNumber(Value) Then Exit Property
            DsRep.MoveFirst()
            ' OrElse checks EOF first, so the fields of a row past the end are never read. The
            ' code and the language must both match.
            While Not (DsRep.EOF OrElse (DsRep.Fields("Code").value = CInt(Value) And DsRep.Fields("LanguageCode").value = Language_Code))
                DsRep.MoveNext()
            End While
            If DsRep.EOF Then
                Repetition_Units = Value
                Exit Property
            End If

            Repetition_Code = DsRep.Fields("Code").value
            Repetition_Units = DsRep.Fields("Description").value
        End Set
    End Property
    Public Property GRFrequency() As String
        Get
            Return Times_Units
        End Get
        Set(ByVal Value As String)
            ' Uses the same code-to-description lookup as GRRepUnits, against DsTimes. A match
            ' also copies the row's Conversion into Frequency; no match leaves Times_Code and
            ' Frequency unchanged and stores the raw text.
            If Not IsNumber(Value) Then Exit Property
            DsTimes.MoveFirst()
            While Not (DsTimes.EOF OrElse (DsTimes.Fields("Code").value = CInt(Value) And DsTimes.Fields("LanguageCode").value = Language_Code))
                DsTimes.MoveNext()
            End While
            If DsTimes.EOF Then
                Times_Units = Value
                Exit Property
            End If
            Times_Code = DsTimes.Fields("Code").value
            Times_Units = DsTimes.Fields("Description").value
            Frequency = DsTimes.Fields("Conversion").Value
        End Set
    End Property
    Public Property GRWeight() As String
        Get
            Return Weight
        End Get
        Set(ByVal Value As String)
            Weight = Value
        End Set
    End Property
    Public Property GRWeightUnits() As String
        Get
            Return Weight_Units
        End Get
        Set(ByVal Value As String)
            ' Uses the same lookup against DsWeight. A match sets only Weight_Code and
            ' Weight_Units; Qualifier is left as it is.
            If Not IsNumber(Value) Then Exit Property
            DsWeight.MoveFirst()
            While Not (DsWeight.EOF OrElse (DsWeight.Fields("Code").Value = CInt(Value) And DsWeight.Fields("LanguageCode").value = Language_Code))
                DsWeight.MoveNext()
            End While
            If DsWeight.EOF Then
                Weight_Units = Value
                Exit Property
            End If
            Weight_Code = DsWeight.Fields("Code").value
            Weight_Units = DsWeight.Fields("Description").value
        End Set
    End Property
    Public Property GRRest() As String
        Get
            Return Rest
        End Get
        Set(ByVal Value As String)
            Rest = Value
        End Set
    End Property
    Public Property GRRestUnits() As String
        Get
            Return Rest_Units
        End Get
        Set(ByVal Value As String)
            ' Rest, hold and rate units all resolve against the same DsTime table, so one code
            ' names the same unit for all three. A match sets Rest_Code and Rest_Units; otherwise
            ' the raw text becomes Rest_Units.
            If Not IsNumber(Value) Then Exit Property
            DsTime.MoveFirst()
            While Not (DsTime.EOF OrElse (DsTime.Fields("Code").value = CInt(Value) And DsTime.Fields("LanguageCode").value = Language_Code))
                DsTime.MoveNext()
            End While
            If DsTime.EOF Then
                Rest_Units = Value
                Exit Property
            End If
            Rest_Code = DsTime.Fields("Code").value
            Rest_Units = DsTime.Fields("Description").value
        End Set
    End Property
    Public Property GRHold() As String
        Get
            Return Hold
        End Get
        Set(ByVal Value As String)
            Hold = Value
        End Set
    End Property
    Public Property GRHoldUnits() As String
        Get
            Return Hold_Units
        End Get
        Set(ByVal Value As String)
            ' Uses the same DsTime lookup as GRRestUnits, for Hold_Code and Hold_Units.
            If Not IsNumber(Value) Then Exit Property
            DsTime.MoveFirst()
            While Not (DsTime.EOF OrElse (DsTime.Fields("Code").value = CInt(Value) And DsTime.Fields("LanguageCode").value = Language_Code))
                DsTime.MoveNext()
            End While
            If DsTime.EOF Then
                Hold_Units = Value
                Exit Property
            End If
            Hold_Code = DsTime.Fields("Code").value
            Hold_Units = DsTime.Fields("Description").value
        End Set
    End Property
    Public Property GRRate() As String
        Get
            Return RateVal
        End Get
        Set(ByVal Value As String)
            RateVal = Value
        End Set
    End Property
    Public Property GRRate2() As String
        Get
            Return Rate2
        End Get
        Set(ByVal Value As String)
            Rate2 = Value
        End Set
    End Property
    Public Property GRRateUnits() As String
        Get
            Return Rate_Units
        End Get
        Set(ByVal Value As String)
            ' Uses the same DsTime lookup as GRRestUnits, for Rate_Code and Rate_Units.
            If Not IsNumber(Value) Then Exit Property
            DsTime.MoveFirst()
            While Not (DsTime.EOF OrElse (DsTime.Fields("Code").value = CInt(Value) And DsTime.Fields("LanguageCode").value = Language_Code))
                DsTime.MoveNext()
            End While
            If DsTime.EOF Then
                Rate_Units = Value
                Exit Property
            End If
            Rate_Code = DsTime.Fields("Code").value
            Rate_Units = DsTime.Fields("Description").value
        End Set
    End Property

    Public Property Exercise_Text() As String
        Get
            Return ExerciseText
        End Get
        Set(ByVal Value As String)
            ExerciseText = Value
            ' The shown text is stored as given, and OriginalExerText keeps the unswapped form.
            ' When Left is on, the incoming value counts as already swapped, so LeftRight turns it
            ' back. For words swapped in both directions, such as "left" and "right", the two
            ' swaps cancel out.
            If Left() = False Then
                OriginalExerText = Value
            Else
                OriginalExerText = LeftRight(Value)
            End If
        End Set
    End Property
    Public Property Exercise_Special_Instructions() As String
        Get
            Return ExerciseSpecialInstructions
        End Get
        Set(ByVal Value As String)
            ExerciseSpecialInstructions = Value
            ' Uses the same shown/original pairing as Exercise_Text, for the special instructions.
            If Left() = False Then
                OriginalSpecialText = Value
            Else
                OriginalSpecialText = LeftRight(Value)
            End If
        End Set
    End Property
    Private LeftVal As Boolean = False
    ''' <summary>
    ''' Side flag for the exercise. Besides swapping the texts, it decides whether GetLangText swaps
    ''' the translations, whether LoadColorPic flips the image, and whether GetPicture and
    ''' GetPrintImage use the "L" file or flip the picture.
    ''' </summary>
    Public Property Left() As Boolean
        Get
            Return LeftVal
        End Get
        Set(ByVal Value As Boolean)
            ' LeftVal must be set before the texts are reassigned, because the Exercise_Text and
            ' Exercise_Special_Instructions setters read Left() to decide how to refresh the
            ' originals. Turning Left on shows LeftRight of the originals; turning it off shows
            ' the originals again.
            LeftVal = Value
            If Value = True Then
                Exercise_Text = LeftRight(OriginalExerText)
                Exercise_Special_Instructions = LeftRight(OriginalSpecialText)
            Else
                Exercise_Text = OriginalExerText
                Exercise_Special_Instructions = OriginalSpecialText
            End If
        End Set
    End Property
    ''' <summary>
    ''' Falls back to Exercise_Description when the common name is wanted but empty, so the result
    ''' is empty only when the description is.
    ''' </summary>
    Public ReadOnly Property ExerciseName() As String
        Get
            If UseCommonName Then
                If Common_Name = "" Then
                    Return Exercise_Description
                Else
                    Return Common_Name
                End If
            Else
                Return Exercise_Description
            End If
        End Get
    End Property

    Public Property Language_Code() As Short
        Get
            Return LanguageCode
        End Get
        Set(ByVal Value As Short)
            LanguageCode = Value
            ' Setting the language runs GetLangText, which queries the database for the translated
            ' texts. The loaders assign LanguageCode instead whenever that query must not run.
            GetLangText(Value)
        End Set
    End Property
    ''' <summary>
    ''' Swaps left and right words in English, Spanish and French text, in capitalized and
    ''' lower-case forms only; an all-caps "LEFT" is not changed. Each swap first parks one side
    ''' under a placeholder so that the words just swapped are not swapped back. For example, "Left
    ''' over Right" becomes "Left over RightOld", then "Right over RightOld", then "Right over
    ''' Left".
    ''' </summary>
    Private Function LeftRight(ByVal S As String) As String
        Dim t As Regex
        Dim u As String
        ' \b limits every pattern to whole words, so "Leftover" and "brightly" are not changed. A
        ' new Regex is built for each step.
        t = New Regex("\bRight\b")
        u = t.Replace(S, "RightOld")
        t = New Regex("\bright\b")
        u = t.Replace(u, "rightold")
        t = New Regex("\bLeft\b")
        u = t.Replace(u, "Right")
        t = New Regex("\bleft\b")
        u = t.Replace(u, "right")
        t = New Regex("\bRightOld\b")
        u = t.Replace(u, "Left")
        t = New Regex("\brightold\b")
        u = t.Replace(u, "left")

        ' Derecha and Izquierdo swap in both directions, using the same placeholder as the English
        ' block.
        t = New Regex("\bDerecha\b")
        u = t.Replace(u, "RightOld")
        t = New Regex("\bderecha\b")
        u = t.Replace(u, "rightold")
        t = New Regex("\bIzquierdo\b")
        u = t.Replace(u, "Derecha")
        t = New Regex("\bizquierdo\b")
        u = t.Replace(u, "derecha")
        t = New Regex("\bRightOld\b")
        u = t.Replace(u, "Izquierdo")
        t = New Regex("\brightold\b")
        u = t.Replace(u, "izquierdo")

        ' Derecho only becomes Izquierdo here. An Izquierdo has already turned into Derecha above,
        ' so it never becomes Derecho.
        t = New Regex("\bDerecho\b")
        u = t.Replace(u, "RightOld")
        t = New Regex("\bderecho\b")
        u = t.Replace(u, "rightold")
        t = New Regex("\bRightOld\b")
        u = t.Replace(u, "Izquierdo")
        t = New Regex("\brightold\b")
        u = t.Replace(u, "izquierdo")

        ' Droite and Gauche swap in both directions, again through the placeholder.
        t = New Regex("\bDroite\b")
        u = t.Replace(u, "RightOld")
        t = New Regex("\bdroite\b")
        u = t.Replace(u, "rightold")
        t = New Regex("\bGauche\b")
        u = t.Replace(u, "Droite")
        t = New Regex("\bgauche\b")
        u = t.Replace(u, "droite")
        t = New Regex("\bRightOld\b")
        u = t.Replace(u, "Gauche")
        t = New Regex("\brightold\b")
        u = t.Replace(u, "gauche")

        Return u
    End Function

    ''' <summary>
    ''' Builds a new instance with the same key and copies the listed fields. Exercise_Text and
    ''' Exercise_Special_Instructions go through their setters, which derive the originals using the
    ''' clone's Left (still False at that point), so the originals are copied straight afterwards.
    ''' LanguageCode is written to the field so that no GetLangText query runs on the clone.
    ''' </summary>
    Public Function Clone() As Object Implements System.ICloneable.Clone
        Dim b As New CExercise(Exercise_Counter, Exercise_Code, Program, UseCommonName)

        b.PComment = PComment
        b.Exercise_Short_Description = Exercise_Short_Description
        b.Exercise_Description = Exercise_Description
        b.Common_Name = Common_Name
        b.Exercise_Text = Exercise_Text
        b.OriginalExerText = OriginalExerText
        b.Exercise_Text2 = Exercise_Text2
        b.Exercise_Special_Instructions = Exercise_Special_Instructions
        b.OriginalSpecialText = OriginalSpecialText
        b.Exercise_Special_Instructions2 = Exercise_Special_Instructions2
        b.Sets = Sets
        b.Repetitions = Repetitions
        b.Times_Units = Times_Units
        b.Times_Code = Times_Code
        b.Weight = Weight
        b.Weight_Code = Weight_Code
        b.Weight_Units = Weight_Units
        b.Rest = Rest
        b.Rest_Code = Rest_Code
        b.Rest_Units = Rest_Units
        b.Hold = Hold
        b.Hold_Code = Hold_Code
        b.Hold_Units = Hold_Units
        b.RateVal = RateVal
        b.Rate2 = Rate2
        b.Rate_Code = Rate_Code
        b.Rate_Units = Rate_Units
        b.Alignment = Alignment
        b.Picture = Picture
        b.Qualifier = Qualifier
        b.Repetition_Code = Repetition_Code
        b.Repetition_Units = Repetition_Units
        b.Frequency = Frequency
        b.Office_Code = Office_Code
        b.Update_Date = Update_Date
        b.Program = Program
        b.ProtNum = ProtNum
        b.Seq = Seq
        b.Pyramids = Pyramids
        b.LanguageCode = LanguageCode
        b.UseCommonName = UseCommonName
        ' Left is copied after the texts and originals. Its setter then rebuilds the clone's shown
        ' texts from the copied originals, so with Left True they come out swapped, as in the
        ' source.
        b.Left = Left
        b.AquaLine = AquaLine
        b.CommonFlag = CommonFlag


        Return b
    End Function
    ''' <summary>
    ''' Estimates the total duration from the prescription: the repetition time, plus hold time per
    ''' repetition, rest time per set, and rate time. Each part is converted by the DsTime
    ''' Conversion of its unit, the sum is multiplied by 60, and the result is returned as a Long.
    ''' </summary>
    Public Function CalcTime() As Long
        Dim TimeTot As Double = 0

        ' Repetition codes 3 and 4 count Sets × Repetitions as is, and codes 5 and 6 count 60
        ' times that. Any other code adds nothing for the repetitions themselves.
        If Repetition_Code = 3 Or Repetition_Code = 4 Then
            TimeTot = TimeTot + Sets * Repetitions
        ElseIf Repetition_Code = 5 Or Repetition_Code = 6 Then
            TimeTot += Sets * Repetitions * 60
        End If
        ' Hold, rest and rate each look up their unit code in DsTime under language 0 and divide
        ' by that row's Conversion; a NULL or zero Conversion uses the raw value. If the code has
        ' no row, the scan reaches EOF and the whole method returns 0, not a partial sum.
        If Hold_Code > 0 Then
            DsTime.MoveFirst()
            Do While Not (DsTime.Fields("Code").value = Hold_Code And DsTime.Fields("LanguageCode").value = 0)
                DsTime.MoveNext()
                If DsTime.EOF Then
                    Return 0
                End If
            Loop
            If IsDBNull(DsTime.Fields("Conversion").value) OrElse DsTime.Fields("Conversion").value = 0 Then
                ' Hold counts once per repetition, for example Hold 5 with Repetitions 10 adds 50
                ' before conversion.
                TimeTot = TimeTot + Hold * Repetitions
            Else
                TimeTot += Hold / DsTime.Fields("Conversion").value * Repetitions
            End If
        End If

        If Rest_Code > 0 Then
            DsTime.MoveFirst()
            Do While Not (DsTime.Fields("Code").value = Rest_Code And DsTime.Fields("LanguageCode").value = 0)
                DsTime.MoveNext()
                If DsTime.EOF Then
                    Return 0
                End If
            Loop
            If IsDBNull(DsTime.Fields("Conversion").value) OrElse DsTime.Fields("Conversion").value = 0 Then
                ' Rest counts once per set, for example Rest 30 with Sets 3 adds 90 before
                ' conversion.
                TimeTot = TimeTot + Rest * Sets
            Else
                TimeTot += Rest / DsTime.Fields("Conversion").value * Sets
            End If
        End If
        ' Rate adds Rate2 for each group of RateVal repetitions, i.e. Rate2 × Repetitions /
        ' RateVal; requiring RateVal <> 0 keeps that division defined.
        If Rate_Code > 0 AndAlso RateVal <> 0 Then
            DsTime.MoveFirst()
            Do While Not (DsTime.Fields("Code").value = Rate_Code And DsTime.Fields("LanguageCode").value = 0)
                DsTime.MoveNext()
                If DsTime.EOF Then
                    Return 0
                End If
            Loop
            If IsDBNull(DsTime.Fields("Conversion").value) OrElse DsTime.Fields("Conversion").value = 0 Then
                TimeTot += Rate2 * (Repetitions / RateVal)
            Else
                TimeTot += Rate2 / DsTime.Fields("Conversion").value * (Repetitions / RateVal)
            End If
        End If
        ' Worked example: code 3, Sets 3 and Repetitions 10 give 30. Hold 5 with Conversion 60
        ' adds 5/60×10 ≈ 0.83, and Rest 30 with Conversion 60 adds 30/60×3 = 1.5. The total is ≈
        ' 32.33, and 32.33 × 60 = 1940 is returned.
        Return TimeTot * 60
    End Function
    ''' <summary>
    ''' Returns the instructions text of the current language, with the character Chr(149) and a
    ''' space put at the start of the text and at the start of every following line.
    ''' </summary>
    Public Function GetInstructions() As String
        Dim t As String = Chr(149)
        Dim u As Integer = 0
        Dim v As String

        Dim w As String
        Dim x As Integer

        If LanguageCode > 0 Then
            x = Len(Exercise_Text2) + 2
        Else
            x = Len(Exercise_Text) + 2
        End If

        w = t & " " & IIf(LanguageCode = 0, Exercise_Text, Exercise_Text2)

        ' Len(w) is re-read on every pass, so the scan also covers the text it has inserted. The
        ' scan starts at index 1, past the leading prefix character. Example: "A", CR, LF, "B"
        ' becomes prefix " A", CR, LF, prefix " B".
        Do While u < Len(w) - 1
            u += 1
            ' The prefix goes two characters after the CR, that is, after the LF of a vbCrLf pair.
            If w.Substring(u, 1) = Chr(13) Then w = w.Insert(u + 2, t & " ")
        Loop
        v = w
        Return v
    End Function
    ''' <summary>
    ''' Language 0 returns Exercise_Special_Instructions. Any other language returns
    ''' Exercise_Special_Instructions2, loaded by GetLangText.
    ''' </summary>
    Public Function GetSpecialInstructions() As String
        Dim ShowVideoNotes As Boolean = False

        Dim t As New CADORecordset
        Dim u As String

        If LanguageCode = 0 Then
            If GlobalVideo And ShowVideoNotes Then
                u = Exercise_Special_Instructions
                t.Open("Select Notes from ExerciseVideoNote where Exercise_Counter = " & Exercise_Counter.ToString, DB, False)
                If Not (u Is Nothing) AndAlso u.Length > 0 Then
                    If t.EOF = False Then u += vbCrLf + vbCrLf + t.Fields(0).Value
                Else
                    u = t.Fields(0).Value
                End If
                GetSpecialInstructions = u
                t.Close()
            Else
                GetSpecialInstructions = Exercise_Special_Instructions
            End If
        Else
            GetSpecialInstructions = Exercise_Special_Instructions2
        End If
    End Function
    Public Function HasSpecial() As Boolean
        Dim ShowVideoNotes As Boolean = False
        Dim s As New CADORecordset

        ' Only the language-0 special instructions are checked. A Nothing value counts as empty,
        ' since Len returns 0 for it.
        If Len(Exercise_Special_Instructions) > 0 Then
            HasSpecial = True
            Exit Function
        End If

        If GlobalVideo And ShowVideoNotes Then
            s.Open("Select Notes from ExerciseVideoNote where Exercise_Counter = " & Exercise_Counter.ToString, DB, False)
            If s.EOF Then HasSpecial = False Else HasSpecial = True
            s.Close()
        Else
            HasSpecial = False
        End If

    End Function

    ''' <summary>
    ''' Sets only the key and the name choice; nothing is read from the database until
    ''' GetFromDB(Overwrite) runs. ProtNum stays -1, which selects the library as the source, unless
    ''' the caller sets it before loading.
    ''' </summary>
    Public Sub New(ByVal ExNum As Short, ByVal ExCode As String, ByVal Prog As String, ByVal CommonName As Boolean)
        Exercise_Counter = ExNum
        Exercise_Code = ExCode
        UseCommonName = CommonName
        Program = Prog
    End Sub


    ''' <summary>
    ''' Builds the same perform sentence as GetPerformOnly, but always with the language-0 phrases.
    ''' Unit descriptions stored in the current language are mapped to their language-0 text by
    ''' GetEnglishText. With language 0 it simply delegates. PWeight comes back True when any
    ''' pyramid row carries a weight, which tells GetUseOnly and GetUseOnlyEnglish to leave out the
    ''' weight line.
    ''' </summary>
    Public Function GetPerformOnlyEnglish(ByVal Blank As Boolean, ByRef PWeight As Boolean) As String
        Dim t As String

        If Language_Code = 0 Then
            Return GetPerformOnly(Blank, PWeight)
        End If
        PWeight = False
        ' With Blank set, the result is a fixed template with underscores in place of the values,
        ' and PWeight stays False.
        If Blank = True Then Return (GetTextVal(8, 0) & " _____ " & GetTextVal(10, 0) & " " & GetTextVal(11, 0) & " _____ " & GetTextVal(17, 0) & " _______________.")
        If HasPyramids() Then
            t = ""
            ' Writes one line per pyramid row: one set, the row's repetitions followed by phrase
            ' 26 when exactly 1 or phrase 27 otherwise, the times unit, and for a non-zero weight
            ' phrase 28 with the weight and the weight unit.
            For Each r As CPyramid In Pyramids

                t += GetTextVal(8, 0) & " 1 " & GetTextVal(9, 0) & " " & GetTextVal(11, 0) & " "
                t += r.Repetitions.ToString & " "
                If r.Repetitions = 1 Then
                    t += GetTextVal(26, 0)
                Else
                    t += GetTextVal(27, 0)
                End If
                t += ", " & GetEnglishText(Times_Units, DsTimes)
                If r.Weight = 0 Then
                    t += "."
                Else
                    t += " " & GetTextVal(28, 0) & " " & r.Weight.ToString & " "
                    t += GetEnglishText(Weight_Units, DsWeight) & "."
                    PWeight = True
                End If
                t += vbCrLf
            Next
            ' Cuts the final vbCrLf (two characters), so the text ends on the last row.
            Return t.Substring(0, Len(t) - 2)
        End If

        Dim x As String
        x = GetTextVal(8, 0)
        x += " " & Sets & " "
        ' Sets = 1 compares as a number here, so "1.0" also selects phrase 9. GetPerformOnly
        ' compares the text against "1" instead.
        If Sets = 1 Then
            x += GetTextVal(9, 0)
        Else
            x += GetTextVal(10, 0)
        End If
        ' A numeric repetition count of 0 or less leaves out the repetitions phrase entirely. A
        ' count of "1" uses phrase 26, and anything else uses the count with phrase 27; text
        ' IsNumber rejects is printed as it is.
        If IsNumber(Repetitions) AndAlso CInt(Repetitions) <= 0 Then
            x += ", "
        ElseIf Repetitions = "1" Then
            x = x + " " & GetTextVal(11, 0) & " 1 " & GetTextVal(26, 0) & ", "
        Else
            x = x + " " & GetTextVal(11, 0) & " " & Repetitions & " " & GetTextVal(27, 0) & ", "
        End If
        x = x & GetEnglishText(Times_Units, DsTimes) & "."
        Return x


    End Function
    ''' <summary>
    ''' Maps a unit description in any language to the description of the same code in language 0.
    ''' If the description is not found in Ds, S is returned unchanged.
    ''' </summary>
    Private Function GetEnglishText(ByVal S As String, ByRef Ds As CADORecordset) As String

        Dim t As Short
        Ds.MoveFirst()
        ' The first scan ignores the language, so the first row carrying that text decides which
        ' code is used.
        Do While Ds.Fields("Description").Value <> S
            Ds.MoveNext()
            If Ds.EOF Then
                GetEnglishText = S
                Exit Function
            End If
        Loop
        t = Ds.Fields("Code").Value
        Ds.MoveFirst()
        ' The second scan looks for the language-0 row of that code; it stops only on a match.
        Do While Not (Ds.Fields("Code").Value = t And Ds.Fields("LanguageCode").Value = 0)
            Ds.MoveNext()

        Loop
        Return Ds.Fields("Description").Value
    End Function


    ''' <summary>
    ''' Builds the perform sentence in the current language, using the stored Repetition_Units and
    ''' Times_Units texts. Example: Sets "3" and Repetitions "10" give phrase 8, " 3 ", phrase 10, "
    ''' ", phrase 11, " 10 ", Repetition_Units, ", ", Times_Units, ".". The pyramid and Blank
    ''' branches follow GetPerformOnlyEnglish, also setting PWeight.
    ''' </summary>
    Public Function GetPerformOnly(ByVal Blank As Boolean, ByRef PWeight As Boolean) As String
        PWeight = False
        If Blank = True Then Return (GetTextVal(8, LanguageCode) & " _____ " & GetTextVal(10, LanguageCode) & " " & GetTextVal(11, LanguageCode) & " _____ " & GetTextVal(17, LanguageCode) & " _______________.")
        If HasPyramids() Then
            Dim t As String
            t = ""
            For Each r As CPyramid In Pyramids

                t += GetTextVal(8, LanguageCode) & " 1 " & GetTextVal(9, LanguageCode) & " " & GetTextVal(11, LanguageCode) & " "
                t += r.Repetitions.ToString & " "
                If r.Repetitions = 1 Then
                    t += GetTextVal(26, LanguageCode)
                Else
                    t += GetTextVal(27, LanguageCode)
                End If
                t += ", " & Times_Units
                If r.Weight = 0 Then
                    t += "."
                Else
                    t += " " & GetTextVal(28, LanguageCode) & " " & r.Weight.ToString & " "
                    t += Weight_Units & "."
                    PWeight = True
                End If
                t += vbCrLf
            Next
            Return t.Substring(0, Len(t) - 2)
        End If

        Dim x As String
        x = GetTextVal(8, LanguageCode)
        x += " " & Sets & " "
        If Sets = "1" Then
            x += GetTextVal(9, LanguageCode)
        Else
            x += GetTextVal(10, LanguageCode)
        End If
        If IsNumber(Repetitions) AndAlso CInt(Repetitions) <= 0 Then
            x += ", "
        ElseIf Repetitions = "1" Then
            x = x + " " & GetTextVal(11, LanguageCode) & " 1 " & Repetition_Units & ", "
        Else
            x = x + " " & GetTextVal(11, LanguageCode) & " " & Repetitions & " " & Repetition_Units & ", "
        End If
        x = x & Times_Units & "."
        Return x


    End Function

    ''' <summary>
    ''' Language-0 version of GetUseOnly; unit texts go through GetEnglishText. Two rules differ
    ''' from GetUseOnly. The rest line depends on there being more than one repetition (or a count
    ''' IsNumber rejects), not on the NoRestOneSet setting and Sets. RateVal is also compared as a
    ''' number.
    ''' </summary>
    Public Function GetUseOnlyEnglish(ByVal Blank As Boolean, ByVal PWeight As Boolean) As String
        Dim x As String = ""
        If Language_Code = 0 Then
            Return GetUseOnly(Blank, PWeight)
        End If
        ' Nothing is written unless at least one of the unit texts is non-blank. Each line ends in
        ' vbCrLf, and the last pair is removed at the end.
        If Len(Trim(Weight_Units)) > 0 Or Len(Trim(Rest_Units)) > 0 Or Len(Trim(Hold_Units)) > 0 Or Len(Trim(Rate_Units)) > 0 Then
            ' With PWeight True, the weights were already printed per pyramid row, so the weight
            ' line is skipped. An empty Weight prints only the unit text.
            If Len(Trim(Weight_Units)) > 0 And PWeight = False Then
                x += GetTextVal(18, 0) & " "
                If Weight = "" Then
                    x += GetEnglishText(Weight_Units, DsWeight) & "." & vbCrLf
                Else
                    x = x + Weight & " " & GetEnglishText(Weight_Units, DsWeight) & "." & vbCrLf
                End If
            End If
            If Len(Trim(Hold_Units)) > 0 Then
                x = x + GetTextVal(19, 0) & " " & Hold & " " & GetEnglishText(Hold_Units, DsTime) & "." & vbCrLf
            End If
            If Len(Trim(Rest_Units)) > 0 And (Not IsNumber(Repetitions) OrElse CInt(Repetitions) > 1) Then
                x = x + GetTextVal(20, 0) & " " & Rest & " " & GetEnglishText(Rest_Units, DsTime) & " " & GetTextVal(21, 0) & "." & vbCrLf
            End If

            If Len(Trim(Rate_Units)) > 0 Then
                x += GetTextVal(15, 0) & " " & RateVal & " "
                If RateVal = 1 Then
                    x += GetTextVal(16, 0) & " "
                Else
                    x += GetTextVal(17, 0) & " "
                End If
                x += Rate2 & " " & GetEnglishText(Rate_Units, DsTime) & "." & vbCrLf
            End If
            If Len(x) > 2 Then x = x.Substring(0, Len(x) - 2)
        End If
        Return x
    End Function
    ''' <summary>
    ''' Builds the "use" lines in the current language, one line each for weight, hold, rest and
    ''' rate, whenever that unit text is non-blank. The weight line is left out when PWeight says
    ''' the pyramid rows already carried the weights.
    ''' </summary>
    Public Function GetUseOnly(ByVal Blank As Boolean, ByVal PWeight As Boolean) As String
        Dim x As String = ""
        If Len(Trim(Weight_Units)) > 0 Or Len(Trim(Rest_Units)) > 0 Or Len(Trim(Hold_Units)) > 0 Or Len(Trim(Rate_Units)) > 0 Then
            If Len(Trim(Weight_Units)) > 0 And PWeight = False Then
                x += GetTextVal(18, LanguageCode) & " "
                If Weight = "" Then
                    x += Weight_Units & "." & vbCrLf
                Else
                    x = x + Weight & " " & Weight_Units & "." & vbCrLf
                End If
            End If
            If Len(Trim(Hold_Units)) > 0 Then
                x = x + GetTextVal(19, LanguageCode) & " " & Hold & " " & Hold_Units & "." & vbCrLf
            End If
            If Len(Trim(Rest_Units)) > 0 Then
                Dim s1, s2 As String
                s1 = "NoRestOneSet"
                s2 = "True"
                ' The rest line is printed when GetReg("NoRestOneSet", "True") returns "False", or
                ' when Sets is anything other than the text "1".
                If GetReg(s1, s2) = "False" Or Sets <> "1" Then
                    x = x + GetTextVal(20, LanguageCode) & " " & Rest & " " & Rest_Units & " " & GetTextVal(21, LanguageCode) & "." & vbCrLf
                End If
            End If

            If Len(Trim(Rate_Units)) > 0 Then
                x += GetTextVal(15, LanguageCode) & " " & RateVal & " "
                ' RateVal is compared as text here, so only exactly "1" selects phrase 16;
                ' anything else selects phrase 17.
                If RateVal = "1" Then
                    x += GetTextVal(16, LanguageCode) & " "
                Else
                    x += GetTextVal(17, LanguageCode) & " "
                End If
                x += Rate2 & " " & Rate_Units & "." & vbCrLf
            End If
            If Len(x) > 2 Then x = x.Substring(0, Len(x) - 2)
        End If
        Return x

    End Function
    ''' <summary>
    ''' GetPerformOnly must run before GetUseOnly, because it sets PWeight, which decides whether
    ''' the weight line is repeated. A blank line separates the two parts, and the second part is
    ''' left out when it is empty.
    ''' </summary>
    Public Function GetPerform(ByVal Blank As Boolean) As String
        Dim s, t As String
        Dim PWeight As Boolean = False

        s = GetPerformOnly(Blank, PWeight)
        t = GetUseOnly(Blank, PWeight)
        If Len(t) > 0 Then
            GetPerform = s & vbCrLf & vbCrLf & t
        Else
            GetPerform = s
        End If
    End Function
    ''' <summary>
    ''' Loads the library version of the exercise, in language 0. Fields are read by position, so
    ''' the column order of both SELECT lists is part of the contract: 0 Picture, 2 Alignment, 3 and
    ''' 4 the descriptions, 5 Update_Date, 8 and 9 the texts, 10 Weight_Code, 11 Sets, 12
    ''' Repetitions, 13 and 14 the repetition and times codes, 15 to 21 rest, hold and rate, 23
    ''' Office_Code, 24 CommonName, 25 Weight.
    ''' </summary>
    Private Sub GetFromDB()
        Dim t As New CADORecordset
        Dim u As String

        u = "SELECT Picture, Exercise.Exercise_Counter, Alignment, Exercise_Short_Description, Exercise_Description, "
        u += "Exercise_Text.Update_Date, Delete_Flag, Language_Code, Exercise_Text, Exercise_Special_Instructions, "
        u += "Weight_Code, Sets, Repetitions, Repetition_Code, Times_Code, Rest, Rest_Code, Hold, Hold_Code, "
        u += "Rate, Rate2, Rate_Code, Exercise.Exercise_Code, Exercise.Office_Code, CommonName, Exercise_Text.Weight FROM (Exercise LEFT JOIN Picture ON "
        u += "Exercise.Exercise_Counter = Picture.Exercise_Counter and Exercise.Exercise_Code = Picture.Exercise_Code) "
        u += " INNER JOIN Exercise_Text ON Exercise.Exercise_Counter "
        ' Requiring Picture_Seq = 0 in the WHERE clause drops exercises that have no main picture
        ' row, since the LEFT JOIN gives NULL there. That is why the query is repeated below
        ' without the Picture join.
        u += "= Exercise_Text.Exercise_Counter and Exercise.Exercise_Code = Exercise_Text.Exercise_Code WHERE Picture_Seq = 0 and "
        u += "((Exercise.Exercise_Counter = (" & Exercise_Counter & ")) and Exercise.Exercise_Code = '" & Exercise_Code & "' and Language_Code=0) "
        t.Open(u, DB, False)
        If t.EOF Then
            t.Close()
            ' The fallback keeps the same column positions, returning NULL for Picture and 'S' for
            ' Alignment, so the field indexes below still line up.
            u = "SELECT NULL, Exercise.Exercise_Counter, 'S', Exercise_Short_Description, Exercise_Description, "
            u += "Exercise_Text.Update_Date, Delete_Flag, Language_Code, Exercise_Text, Exercise_Special_Instructions, "
            u += "Weight_Code, Sets, Repetitions, Repetition_Code, Times_Code, Rest, Rest_Code, Hold, Hold_Code, "
            u += "Rate, Rate2, Rate_Code, Exercise.Exercise_Code, Exercise.Office_Code, CommonName, Exercise_Text.Weight FROM Exercise "
            u += " INNER JOIN Exercise_Text ON Exercise.Exercise_Counter "
            u += "= Exercise_Text.Exercise_Counter and Exercise.Exercise_Code = Exercise_Text.Exercise_Code WHERE  "
            u += "((Exercise.Exercise_Counter = (" & Exercise_Counter & ")) and Exercise.Exercise_Code = '" & Exercise_Code & "' and Language_Code=0) "
            t.Open(u, DB, False)
        End If
        ' When neither query returns a row, nothing is loaded and every field keeps its value.
        If t.EOF Then

        Else
            ' Picture gets the ".cmp" extension, and Alignment is only taken when there is a
            ' picture.
            If Not IsDBNull(t.Fields(0).Value) Then
                Picture = t.Fields(0).Value & ".cmp"
                Alignment = t.Fields(2).Value
            End If

            Update_Date = t.Fields(5).Value
            Office_Code = t.Fields(23).Value

            Exercise_Short_Description = IIf(IsDBNull(t.Fields(3).Value), "", t.Fields(3).Value)
            Exercise_Description = t.Fields(4).Value
            Common_Name = IIf(IsDBNull(t.Fields(24).Value), "", t.Fields(24).Value)


            ' The language is reset to 0 through the field, so no GetLangText query runs, and the
            ' unit lookups below match language 0.
            LanguageCode = 0
            ' Exercise_Text goes through its setter, which derives OriginalExerText using Left.
            ' The next line then overwrites the original with the stored text directly.
            Exercise_Text = t.Fields(8).Value
            OriginalExerText = t.Fields(8).Value
            If Not IsDBNull(t.Fields(9).Value) Then
                Exercise_Special_Instructions = t.Fields(9).Value
                OriginalSpecialText = t.Fields(9).Value
            Else
                Exercise_Special_Instructions = ""
                OriginalSpecialText = ""
            End If
            ' A NULL or 0 Weight_Code means no weight: the code becomes -1, the unit text empty
            ' and Qualifier False.
            If IsDBNull(t.Fields(10).Value) Then
                Qualifier = False
                Weight_Code = -1
                Weight_Units = ""

            ElseIf t.Fields(10).Value = 0 Then
                Qualifier = False
                Weight_Code = -1
                Weight_Units = ""
            Else
                Weight_Code = t.Fields(10).Value
                DsWeight.MoveFirst()
                ' Each code lookup in this method walks the table for the code plus the language.
                ' If no row matches, it rewinds and uses the first row's description.
                Do While Not (DsWeight.Fields("Code").Value = Weight_Code And DsWeight.Fields("LanguageCode").Value = Language_Code)
                    DsWeight.MoveNext()
                    If DsWeight.EOF Then
                        DsWeight.MoveFirst()
                        Exit Do
                    End If
                Loop
                ' Qualifier is True exactly when the matched weight row has a non-NULL Other
                ' column.
                Qualifier = IIf(IsDBNull(DsWeight.Fields("Other").Value), False, True)
                Weight_Units = DsWeight.Fields("Description").Value
            End If

            ' Sets, Repetitions and Weight keep their previous values when their column is NULL.
            If Not IsDBNull(t.Fields(11).Value) Then Sets = t.Fields(11).Value.ToString
            If Not IsDBNull(t.Fields(12).Value) Then Repetitions = t.Fields(12).Value.ToString
            If Not IsDBNull(t.Fields(25).Value) Then Weight = t.Fields(25).Value.ToString

            If Not IsDBNull(t.Fields(13).Value) Then
                Repetition_Code = t.Fields(13).Value
                DsRep.MoveFirst()
                Do While Not (DsRep.Fields("Code").Value = Repetition_Code And DsRep.Fields("LanguageCode").Value = Language_Code)
                    DsRep.MoveNext()
                    If DsRep.EOF Then
                        DsRep.MoveFirst()
                        Exit Do
                    End If
                Loop
                Repetition_Units = DsRep.Fields("Description").Value
            End If


            If Not IsDBNull(t.Fields(14).Value) Then
                Times_Code = t.Fields(14).Value
                DsTimes.MoveFirst()
                Do While Not (DsTimes.Fields("Code").Value = Times_Code And DsTimes.Fields("LanguageCode").Value = Language_Code)
                    DsTimes.MoveNext()
                    If DsTimes.EOF Then
                        DsTimes.MoveFirst()
                        Exit Do
                    End If
                Loop
                Times_Units = DsTimes.Fields("Description").Value
                Frequency = DsTimes.Fields("Conversion").Value
            Else
                ' With no times code, Times_Code becomes -1, Times_Units empty and Frequency 0, so
                ' the perform text ends with an empty unit.
                Times_Code = -1
                Times_Units = ""
                Frequency = 0
            End If
            ' Rest, Hold, RateVal and Rate2 become "0" when NULL. Their codes become -1, with an
            ' empty unit text, when NULL or not above 0.
            If Not IsDBNull(t.Fields(15).Value) Then
                Rest = t.Fields(15).Value.ToString
            Else
                Rest = "0"
            End If
            If Not IsDBNull(t.Fields(16).Value) Then
                If t.Fields(16).Value > 0 Then
                    Rest_Code = t.Fields(16).Value
                    DsTime.MoveFirst()
                    Do While Not (DsTime.Fields("Code").Value = Rest_Code And DsTime.Fields("LanguageCode").Value = Language_Code)
                        DsTime.MoveNext()
                        If DsTime.EOF Then
                            DsTime.MoveFirst()
                            Exit Do
                        End If
                    Loop
                    Rest_Units = DsTime.Fields("Description").Value
                Else
                    Rest_Code = -1
                    Rest_Units = ""
                End If
            Else
                Rest_Code = -1
                Rest_Units = ""
            End If
            If Not IsDBNull(t.Fields(17).Value) Then
                Hold = t.Fields(17).Value.ToString
            Else
                Hold = "0"
            End If
            If Not IsDBNull(t.Fields(18).Value) Then
                If t.Fields(18).Value > 0 Then
                    Hold_Code = t.Fields(18).Value
                    DsTime.MoveFirst()
                    Do While Not (DsTime.Fields("Code").Value = Hold_Code And DsTime.Fields("LanguageCode").Value = Language_Code)
                        DsTime.MoveNext()
                        If DsTime.EOF Then
                            DsTime.MoveFirst()
                            Exit Do
                        End If
                    Loop
                    Hold_Units = DsTime.Fields("Description").Value
                Else
                    Hold_Code = -1
                    Hold_Units = ""
                End If
            Else
                Hold_Code = -1
                Hold_Units = ""
            End If
            If Not IsDBNull(t.Fields(19).Value) Then
                RateVal = t.Fields(19).Value.ToString
            Else
                RateVal = "0"
            End If
            If Not IsDBNull(t.Fields(20).Value) Then
                Rate2 = t.Fields(20).Value.ToString
            Else
                Rate2 = "0"
            End If
            If Not IsDBNull(t.Fields(21).Value) Then
                If t.Fields(21).Value > 0 Then
                    Rate_Code = t.Fields(21).Value
                    DsTime.MoveFirst()
                    Do While Not (DsTime.Fields("Code").Value = Rate_Code And DsTime.Fields("LanguageCode").Value = Language_Code)
                        DsTime.MoveNext()
                        If DsTime.EOF Then
                            DsTime.MoveFirst()
                            Exit Do
                        End If
                    Loop
                    Rate_Units = DsTime.Fields("Description").Value
                Else
                    Rate_Code = -1
                    Rate_Units = ""
                End If
            Else
                Rate_Code = -1
                Rate_Units = ""
            End If
            SearchPic1 = ""
            SearchPic2 = ""
            Dim Dr As New CADORecordset
            ' The additional pictures (Picture_Seq above 0) are read in sequence order. Only
            ' sequences 1 to 4 fill Image1 to Image4; every row can still set a search picture.
            u = "Select Picture, Picture_Seq, SearchPic from Picture where Picture_Seq > 0 and Exercise_Counter = "
            u += Exercise_Counter.ToString & " and Exercise_Code = '" & Exercise_Code.ToString & "' order by Picture_Seq "
            Dr.Open(u, DB, False)
            Do Until Dr.EOF
                Select Case Dr.Fields("Picture_Seq").value
                    Case 1
                        Image1 = Dr.Fields("Picture").value
                    Case 2
                        Image2 = Dr.Fields("Picture").value
                    Case 3
                        Image3 = Dr.Fields("Picture").value
                    Case 4
                        Image4 = Dr.Fields("Picture").value
                End Select
                ' SearchPic is used directly as a Boolean condition.
                If Dr.Fields("SearchPic").value Then
                    If SearchPic1 = "" Then SearchPic1 = Dr.Fields("Picture").value Else SearchPic2 = Dr.Fields("Picture").value
                End If
                Dr.MoveNext()
            Loop
            Dr.Close()
        End If
        t.Close()

    End Sub

    ''' <summary>
    ''' Loads the protocol copy of the exercise for ProtNum, in the current language. Column
    ''' positions follow GetFromDB up to Delete_Flag, then shift down by one because Language_Code
    ''' is not selected: 7 and 8 the texts, 9 Weight_Code, 10 Sets, 11 Repetitions, 12 to 20 the
    ''' codes and values, 22 Office_Code, 23 CommonName, 24 Exercise_Seq, 25 Program, 26 Weight.
    ''' </summary>
    Private Sub GetFromProtocolDB()

        Dim u As String = ""

        Dim t As New CADORecordset
        Dim s As CADORecordset
        ' Any exception shows a message box and logs the SQL text along with the exception. The
        ' Finally block closes t and ignores a failure to close.
        Try
            u = "SELECT Picture, Exercise.Exercise_Counter, Alignment, Exercise_Short_Description, Exercise_Description, "
            u += "Protocol.Update_Date, Delete_Flag, Exercise_Text, Exercise_Special_Instructions, "
            u += "Weight_Code, Sets, Repetitions, Repetition_Code, Times_Code, Rest, Rest_Code, Hold, Hold_Code, "
            u += "Rate, Rate2, Rate_Code, Exercise.Exercise_Code, Exercise.Office_Code, CommonName, Exercise_Seq, "
            u += "Program, Protocol.Weight FROM (Exercise LEFT JOIN Picture ON "
            u += "Exercise.Exercise_Counter = Picture.Exercise_Counter and Exercise.Exercise_Code = Picture.Exercise_Code) "
            u += "INNER JOIN Protocol ON Exercise.Exercise_Counter "
            u += "= Protocol.Exercise_Counter and Exercise.Exercise_Code = Protocol.Exercise_Code "
            u += " WHERE("
            u += "((Exercise.Exercise_Counter = (" & Exercise_Counter & ")) and Exercise.Exercise_Code = '" & Exercise_Code & "' and Protocol_Counter = " & ProtNum & ")) "
            ' The filter uses the language code as it is before LanguageCode is reset to 0 further
            ' down.
            u += " and Picture_Seq = 0 and Language_Code = " & Language_Code.ToString
            t.Open(u, DB, False)
            If Not IsEmpty(t.Fields(0).Value) Then
                Picture = t.Fields(0).Value & ".cmp"
                Alignment = t.Fields(2).Value
            End If

            Seq = t.Fields(24).Value
            ' An empty Office_Code column becomes "MASTER".
            Office_Code = IIf(IsEmpty(t.Fields(22).Value), "MASTER", t.Fields(22).Value)

            Exercise_Short_Description = IIf(IsDBNull(t.Fields(3).Value), "", t.Fields(3).Value)
            Exercise_Description = t.Fields(4).Value

            Common_Name = IIf(IsEmpty(t.Fields(23).Value), "", t.Fields(23).Value)

            LanguageCode = 0
            Exercise_Text = t.Fields(7).Value
            OriginalExerText = t.Fields(7).Value
            If Not IsEmpty(t.Fields(8).Value) Then
                Exercise_Special_Instructions = t.Fields(8).Value
                OriginalSpecialText = t.Fields(8).Value
            Else
                Exercise_Special_Instructions = ""
                OriginalSpecialText = ""
            End If
            ' A NULL weight code, or one below 1, only clears Qualifier; Weight_Code and
            ' Weight_Units keep their current values.
            If IsDBNull(t.Fields(9).Value) Then
                Qualifier = False
            ElseIf t.Fields(9).Value < 1 Then
                Qualifier = False
            Else
                Weight_Code = t.Fields(9).Value
                DsWeight.MoveFirst()
                Do While Not (DsWeight.Fields("Code").Value = Weight_Code And DsWeight.Fields("LanguageCode").Value = Language_Code)
                    DsWeight.MoveNext()
                    If DsWeight.EOF Then
                        ' A weight code missing from DsWeight is logged, and the first row's
                        ' description is used.
                        WriteEvent("Unable to find Weight with Weight_Code of " & Weight_Code)
                        DsWeight.MoveFirst()
                        Exit Do

                    End If
                Loop
                ' The 0 or 1 assigned here converts to False or True for Qualifier.
                Qualifier = IIf(IsDBNull(DsWeight.Fields("Other").Value), 0, 1)
                Weight_Units = DsWeight.Fields("Description").Value
            End If

            If Not IsDBNull(t.Fields(10).Value) Then Sets = t.Fields(10).Value.ToString
            If Not IsDBNull(t.Fields(11).Value) Then Repetitions = t.Fields(11).Value.ToString
            If Not IsDBNull(t.Fields(26).Value) Then Weight = t.Fields(26).Value.ToString

            If Not IsDBNull(t.Fields(12).Value) Then
                Repetition_Code = t.Fields(12).Value
                DsRep.MoveFirst()
                Do While Not (DsRep.Fields("Code").Value = Repetition_Code And DsRep.Fields("LanguageCode").Value = Language_Code)
                    DsRep.MoveNext()
                Loop
                Repetition_Units = DsRep.Fields("Description").Value
            End If

            If Not IsDBNull(t.Fields(13).Value) Then
                Times_Code = t.Fields(13).Value
                DsTimes.MoveFirst()
                Do While Not (DsTimes.Fields("Code").Value = Times_Code And DsTimes.Fields("LanguageCode").Value = Language_Code)
                    DsTimes.MoveNext()
                Loop
                Times_Units = DsTimes.Fields("Description").Value
                Frequency = DsTimes.Fields("Conversion").Value

            End If
            ' Rest, hold and rate values, and their codes, are only overwritten when the column is
            ' non-NULL (codes only when above 0); otherwise the earlier values remain.
            If Not IsDBNull(t.Fields(14).Value) Then
                Rest = t.Fields(14).Value.ToString
            End If
            If Not IsDBNull(t.Fields(15).Value) Then
                If t.Fields(15).Value > 0 Then
                    Rest_Code = t.Fields(15).Value
                    DsTime.MoveFirst()
                    Do While Not (DsTime.Fields("Code").Value = Rest_Code And DsTime.Fields("LanguageCode").Value = Language_Code)
                        DsTime.MoveNext()
                    Loop
                    Rest_Units = DsTime.Fields("Description").Value
                End If

            End If
            If Not IsDBNull(t.Fields(16).Value) Then
                Hold = t.Fields(16).Value.ToString
            End If
            If Not IsDBNull(t.Fields(17).Value) Then
                If t.Fields(17).Value > 0 Then
                    Hold_Code = t.Fields(17).Value
                    DsTime.MoveFirst()
                    Do While Not (DsTime.Fields("Code").Value = Hold_Code And DsTime.Fields("LanguageCode").Value = Language_Code)
                        DsTime.MoveNext()
                    Loop
                    Hold_Units = DsTime.Fields("Description").Value
                End If
            End If
            If Not IsDBNull(t.Fields(18).Value) Then
                RateVal = t.Fields(18).Value.ToString
            End If
            If Not IsDBNull(t.Fields(19).Value) Then
                Rate2 = t.Fields(19).Value.ToString
            End If
            If Not IsDBNull(t.Fields(20).Value) Then
                If t.Fields(20).Value > 0 Then
                    Rate_Code = t.Fields(20).Value
                    DsTime.MoveFirst()
                    Do While Not (DsTime.Fields("Code").Value = Rate_Code And DsTime.Fields("LanguageCode").Value = Language_Code)
                        DsTime.MoveNext()
                    Loop
                    Rate_Units = DsTime.Fields("Description").Value
                End If
            End If
            ' Program is taken from the protocol row by column name, replacing the value given to
            ' the constructor.
            If Not IsDBNull(t.Fields("Program").value) Then
                Program = t.Fields("Program").value
            End If

            s = New CADORecordset
            u = "Select Picture, Picture_Seq, SearchPic from Picture where Picture_Seq > 0 and Exercise_Counter = "
            u += Exercise_Counter.ToString & " and Exercise_Code = '" & Exercise_Code.ToString & "' order by Picture_Seq "
            s.Open(u, DB, False)
            Do Until s.EOF
                Select Case s.Fields("Picture_Seq").value
                    Case 1
                        Image1 = s.Fields("Picture").value
                    Case 2
                        Image2 = s.Fields("Picture").value
                    Case 3
                        Image3 = s.Fields("Picture").value
                    Case 4
                        Image4 = s.Fields("Picture").value
                End Select
                If s.Fields("SearchPic").value Then
                    If SearchPic1 = "" Then SearchPic1 = s.Fields("Picture").value Else SearchPic2 = s.Fields("Picture").value
                End If
                s.MoveNext()
            Loop
            s.Close()
        Catch ex As Exception
            MsgBox("A fatal error has occured in the application. Unable to perform this action. For more details please see the windows application event log. It is recommended that you restart your application.", vbOKOnly, Security.Title)
            WriteEvent("SQL: " & u & " Fatal Error: " & ex.Message & " " & ex.StackTrace)
        Finally
            Try
                t.Close()
            Catch
            End Try
        End Try

    End Sub
    Public Sub GetFromDB(ByVal Overwrite As Boolean)
        ' Does nothing when the exercise already has a description and Overwrite is False, so
        ' repeated calls read the database only once. ProtNum selects the source: -1 reads the
        ' library, any other value reads the protocol.
        If Len(Exercise_Description) > 0 And Overwrite = False Then Exit Sub
        If ProtNum = -1 Then
            GetFromDB()
        Else
            GetFromProtocolDB()
        End If

    End Sub
    ''' <summary>
    ''' Writes the library rows for this exercise: the language-0 Exercise_Text row, inserted or
    ''' updated, and for a non-zero language the translation row. Update_Date is stamped with Now
    ''' first, so every statement carries the same time.
    ''' </summary>
    Public Sub SaveToDB()
        Dim t As New CADORecordset
        Dim u As String

        Update_Date = Now
        ' A negative counter marks a new exercise. It receives the highest existing counter for
        ' its code ("E" when GlobalMaster, else "U") plus 1, or 1 when there is none. A failure of
        ' the Max query is only logged.
        If Exercise_Counter < 0 Then
            u = "Select Max(Exercise_Counter) from Exercise where Exercise_Code = '"
            u = u & IIf(GlobalMaster, "E", "U") & "' "
            Try
                t.Open(u, DB, False)
            Catch ex As Exception
                WriteEvent("CExercise.SavetoDB: " & ex.Message)
            End Try
            If IsDBNull(t.Fields(0).Value) Then Exercise_Counter = 1 Else Exercise_Counter = t.Fields(0).Value + 1
            t.Close()

        End If
        u = "Select Language_Code from Exercise_Text where Exercise_Counter = "
        u = u & Exercise_Counter & " and Exercise_Code = '" & Exercise_Code & "'"

        t.Open(u, DB, False)
        ' When no Exercise_Text row exists for this counter and code, the code is set to "E" or
        ' "U" and a language-0 row is inserted with Repetitions_Flag 0.
        If t.EOF Then
            Exercise_Code = IIf(GlobalMaster, "E", "U")
            Try
                u = "Insert Into Exercise_Text (Exercise_Counter, Exercise_Code, Language_Code, "
                u = u & "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, "
                u = u & "Repetition_Code, Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold, Hold_Code, "
                u = u & "Update_Date, Repetitions_Flag,Rate, Rate2, Rate_Code) VALUES ("
                u = u & Exercise_Counter & ", '" & Exercise_Code & "', 0, '"
                u = u & DBQuote(Exercise_Text) & "', '" & DBQuote(Exercise_Special_Instructions) & "', "
                ' Str writes the number with "." as decimal separator whatever the machine
                ' culture, and leaves a leading space before non-negative values; SqlNumber trims
                ' that space.
                u = u & Str(Sets) & ", "
                u = u & Str(Repetitions) & ", " & Repetition_Code & ", "
                u = u & Times_Code & ", '" & Replace(Weight, "'", "''") & "', " & Weight_Code & ", "
                u = u & SqlNumber(Rest) & ", " & Rest_Code & ", " & SqlNumber(Hold) & ", "
                ' The date is formatted with the en-US pattern MM/dd/yyyy inside # delimiters, the
                ' Access date literal form, so the order of day and month does not follow the
                ' machine culture.
                u = u & Hold_Code & ", #" & Update_Date.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, " & "0, " & SqlNumber(RateVal)
                u = u & ", " & SqlNumber(Rate2) & ", " & Rate_Code & ")"
                ' A failed insert or update is logged and also shown in a message box, naming the
                ' exception message.
                DC.ExecuteOrThrow(u)
            Catch ex As Exception
                WriteEvent("CExercise.SaveToDB: " & ex.Message)
                MsgBox("Error in Save Exercise - " & ex.Message, , Security.Title)
            End Try

        Else
            Try
                u = "Update Exercise_Text Set Exercise_Text = '" & DBQuote(Exercise_Text) & "', "
                u = u & "Exercise_Special_Instructions = '" & DBQuote(Exercise_Special_Instructions) & "', "
                u = u & "Sets = " & SqlNumber(Sets) & ", Repetitions = " & SqlNumber(Repetitions) & ", "
                u = u & "Repetition_Code = " & Repetition_Code & ", "
                u = u & "Times_Code = " & Times_Code & ", Weight = '" & Replace(Weight, "'", "''") & "', "
                u = u & "Weight_Code = " & Weight_Code & ", Rest = " & SqlNumber(Rest) & ", "
                u = u & "Rest_Code = " & Rest_Code & ", Hold = " & SqlNumber(Hold) & ", "
                u = u & "Hold_Code = " & Hold_Code & ", Update_Date = #" & Update_Date.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat)
                u = u & "#, Rate = " & SqlNumber(RateVal) & ", Rate2 = " & SqlNumber(Rate2) & ", Rate_Code = "
                u = u & Rate_Code & " Where Language_Code = 0 And Exercise_Counter = " & Exercise_Counter
                u = u & " and Exercise_Code = '" & Exercise_Code & "'"
                DC.ExecuteOrThrow(u)
            Catch ex As Exception
                WriteEvent("CExercise.SaveToDB: " & ex.Message)
                MsgBox("Error in Save Exercise - " & ex.Message, , Security.Title)
            End Try
        End If
        ' For a non-zero language, the translation row is replaced by a delete followed by an
        ' insert, using Exercise_Text2 and Exercise_Special_Instructions2. A failure in either
        ' step is only logged.
        If LanguageCode > 0 Then
            u = "Delete From Exercise_Text where Exercise_Counter = " & Exercise_Counter
            u = u & " and Exercise_Code = '" & Exercise_Code & "' and Language_Code = "
            u = u & LanguageCode
            Try
                DC.Execute(u)
            Catch ex As Exception
                WriteEvent("CExercise.SaveToDB: " & ex.Message)
            End Try
            u = "Insert into Exercise_Text (Exercise_Counter, Exercise_Code, Language_Code, "
            u = u & "Exercise_Text, Exercise_Special_Instructions, Update_Date) Values ("
            u = u & Exercise_Counter & ", '" & Exercise_Code & "', "
            u = u & LanguageCode & ", '" & DBQuote(Exercise_Text2) & "', '"
            u = u & DBQuote(Exercise_Special_Instructions2) & "', #" & Update_Date.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#)"
            Try
                DC.Execute(u)
            Catch ex As Exception
                WriteEvent("CExercise.SaveToDB: " & ex.Message)
            End Try

        End If
    End Sub
    ''' <summary>
    ''' Fills Exercise_Text2 and Exercise_Special_Instructions2 for LangCode. Language 0 simply
    ''' clears them; otherwise they are read from the database, and an exercise with no row gets
    ''' empty texts.
    ''' </summary>
    Private Sub GetLangText(ByVal LangCode As Short)
        Dim t As New CADORecordset
        Dim u As String

        If LangCode = 0 Then
            Exercise_Text2 = ""
            Exercise_Special_Instructions2 = ""
        Else
            ' A protocol exercise first looks for a translation saved in the protocol under this
            ' Protocol_Counter and Exercise_Seq, and falls back to the library translation when
            ' there is none.
            If ProtNum <> -1 Then
                u = "Select Exercise_Text, Exercise_Special_Instructions from Protocol Where "
                u = u & "Exercise_Counter = " & Exercise_Counter & " and Exercise_Code = '"
                u = u & Exercise_Code & "' and Language_Code = " & LangCode & " and Protocol_Counter = "
                u = u & ProtNum.ToString & " and Exercise_Seq = " & Seq.ToString
                t.Open(u, DB, False)
                If t.EOF Then
                    t.Close()
                    u = "Select Exercise_Text, Exercise_Special_Instructions from Exercise_Text Where "
                    u = u & "Exercise_Counter = " & Exercise_Counter & " and Exercise_Code = '"
                    u = u & Exercise_Code & "' and Language_Code = " & LangCode
                    t.Open(u, DB, False)
                End If
            Else
                u = "Select Exercise_Text, Exercise_Special_Instructions from Exercise_Text Where "
                u = u & "Exercise_Counter = " & Exercise_Counter & " and Exercise_Code = '"
                u = u & Exercise_Code & "' and Language_Code = " & LangCode

                t.Open(u, DB, False)
            End If
            If Not t.EOF Then
                Exercise_Text2 = t.Fields("Exercise_Text").Value
                Exercise_Special_Instructions2 = IIf(IsDBNull(t.Fields("Exercise_Special_Instructions").Value), "", t.Fields("Exercise_Special_Instructions").Value)
            Else
                Exercise_Text2 = ""
                Exercise_Special_Instructions2 = ""
            End If
            t.Close()
            ' The translation is swapped like the main text when Left is on. No unswapped copy is
            ' kept, and the Left setter touches only the language-0 texts.
            If Left() = True Then
                Exercise_Text2 = LeftRight(Exercise_Text2)
                Exercise_Special_Instructions2 = LeftRight(Exercise_Special_Instructions2)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads a color picture file, resizes it to Si × 300 in each dimension, flips it for a left
    ''' side, and returns it through Pic as a GDI+ image. It returns True on success, and logs and
    ''' returns False otherwise.
    ''' </summary>
    Public Function LoadColorPic(ByRef Pic As Drawing.Image, ByVal S As String, ByVal Si As SizeF) As Boolean
        If S.Length < 5 Then
            WriteEvent("Unable to perform codecs.load on " & S & ". Error: S to Short")
            Pic = Nothing
            LoadColorPic = False
            Exit Function
        End If
        ' A ".jpg" name is switched to ".cmp", and a name without a dot four characters from the
        ' end gets ".cmp" added. For example, "AB123.jpg" becomes "AB123.cmp" and "AB1234" becomes
        ' "AB1234.cmp".
        If S.Substring(S.Length - 4) = ".jpg" Then S = S.Substring(0, S.Length - 3) & "cmp"
        If S.Substring(S.Length - 4, 1) <> "." Then S = S & ".cmp"
        Dim t As RasterImage
        Try
            Dim codecs As New Leadtools.Codecs.RasterCodecs
            t = codecs.Load(S)
            Dim sizecommand As New SizeCommand


            ' For example, Si of 2 wide by 3 high gives a 600 by 900 pixel image.
            sizecommand.Height = CSng(Si.Height * 300)
            sizecommand.Width = CSng(Si.Width * 300)
            sizecommand.Run(t)
            ' The horizontal flip mirrors the picture for a left side, just as LeftRight mirrors
            ' the texts.
            If Left() = True Then
                Dim fp As New FlipCommand
                fp.Horizontal = True
                fp.Run(t)
            End If


        Catch ex As Exception
            ' When loading or resizing fails, Pic is left unchanged and False is returned.
            WriteEvent("Unable to perform codecs.load on " & S & ". Error: " & ex.Message)
            LoadColorPic = False
            Exit Function
        End Try
        ' Only an image that passes the GDI+ compatibility test is converted; otherwise the
        ' failure is logged and False is returned.
        If t.TestGdiPlusCompatible(False) <> RasterGdiPlusIncompatibleReason.Compatible Then
            WriteEvent("Unable to convert color picture to GDIPlus image.")
            LoadColorPic = False
            Exit Function
        End If

        ' Once converted, the raster image t is released and disposed.
        Pic = t.ConvertToGdiPlusImage
        t.Release()
        t.Dispose()
        Return True
    End Function
    ''' <summary>
    ''' Writes this exercise into protocol ProtNum, as one row per protocol, exercise, language and
    ''' program, together with its Seq, values, codes and the text of the current language.
    ''' </summary>
    Public Sub SaveToProtocolDB()
        Dim s As New CADORecordset

        Dim t As String
        Dim x As String = ""
        Dim w As String = ""
        ' Language 0 saves the shown language-0 texts, and any other language saves the ...2
        ' translations. Single quotes are doubled for the SQL string literals; empty special
        ' instructions are written as an empty string.
        If Language_Code = 0 Then
            x = Exercise_Text.Replace("'", "''")
            If Not Exercise_Special_Instructions Is Nothing AndAlso Exercise_Special_Instructions.Length > 0 Then w = Exercise_Special_Instructions.Replace("'", "''")
        Else
            x = Exercise_Text2.Replace("'", "''")
            If Not Exercise_Special_Instructions2 Is Nothing AndAlso Exercise_Special_Instructions2.Length > 0 Then w = Exercise_Special_Instructions2.Replace("'", "''")
        End If
        ' The existing row is deleted first, so the insert replaces it. The delete sits outside
        ' the Try, so its failure reaches the caller, while a failed insert is only logged.
        t = "Delete From Protocol where Protocol_Counter = " & ProtNum
        t = t & " and Exercise_Counter = " & Exercise_Counter & " and Exercise_Code = '"
        t = t & Exercise_Code & "' and Language_Code = " & Language_Code.ToString & " and Program = '" & Program & "' "

        DC.Execute(t)
        Update_Date = Now
        Try
            t = "Insert Into Protocol (Protocol_Counter, Exercise_Counter, Exercise_Code, "
            t += "Exercise_Seq, Standard_Flag, "
            t += "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, "
            t += "Repetition_Code, Times_Code, Weight, Weight_Code, Rest, Rest_Code, Hold, Hold_Code, "
            t = t & "Update_Date, Rate, Rate2, Rate_Code, Program, Language_Code) VALUES (" & ProtNum & ", "
            ' Rows written here always carry Standard_Flag False.
            t += Str(Exercise_Counter) & ", '" & Exercise_Code & "', " & Seq & ", False, '"
            t += x & "', '" & w & "', "
            t += Str(Sets) & ", "
            t += Str(Repetitions) & ", " & Repetition_Code & ", "
            t += Times_Code & ", '" & Replace(Weight, "'", "''") & "', " & Weight_Code & ", "
            t += SqlNumber(Rest) & ", " & Rest_Code & ", " & SqlNumber(Hold) & ", "
            t += Hold_Code & ", #" & Update_Date.ToString("MM/dd/yyyy HH:mm:ss", System.Globalization.CultureInfo.GetCultureInfo("en-US").DateTimeFormat) & "#, "
            t += SqlNumber(RateVal) & ", " & SqlNumber(Rate2) & ", " & Rate_Code & ", '" & Program & "', " & Language_Code.ToString & ")"
            DC.Execute(t)
        Catch ex As Exception
            WriteEvent("CExercise.SaveToProtocolDB: " & ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Creates the collection on first use, so HasPyramids returns True from then on.
    ''' </summary>
    Public Function AddPyramid(ByVal Reps As Short, ByVal Weight As Short) As CPyramid
        If Pyramids Is Nothing Then
            Pyramids = New CPyramids
        End If
        Return Pyramids.AddPyramid(Reps, Weight)
    End Function
    ''' <summary>
    ''' Tests only whether the collection exists, not whether it holds any rows.
    ''' </summary>
    Public Function HasPyramids() As Boolean
        If Pyramids Is Nothing Then
            Return False
        Else
            Return True
        End If
    End Function
    ''' <summary>
    ''' Appends one History_Detail row, plus one Pyramids row per pyramid, for history key Key
    ''' inside the caller's transaction DTrans, with POrder stored as ProgramOrder. Unit texts
    ''' rather than codes are stored, and GetDBHistory later maps them back to codes.
    ''' </summary>
    Public Sub SaveHistory(ByVal Key As Long, ByVal PrintBlank As Boolean, ByVal POrder As Short, ByRef DTrans As OleDb.OleDbTransaction)
        Dim s As New CADORecordset
        Dim s2 As New CADORecordset
        ' Missing values are normalized on the instance itself before the SQL is built. Sets and
        ' Repetitions that are Nothing become "0", and unit and weight texts that are Nothing or
        ' empty become a single space, because VB treats Nothing as equal to "".
        If Sets Is Nothing Then Sets = "0"
        If Repetitions Is Nothing Then Repetitions = "0"
        If IsDBNull(Repetition_Units) Or Repetition_Units = "" Then Repetition_Units = " "
        If IsDBNull(Times_Units) Or Times_Units = "" Then Times_Units = " "
        If IsDBNull(Weight) Or Weight = "" Then Weight = " "
        If IsDBNull(Weight_Units) Or Weight_Units = "" Then Weight_Units = " "
        If IsDBNull(Hold) Then Hold = "0"
        If IsDBNull(Hold_Units) Or Hold_Units = "" Then Hold_Units = " "
        If IsDBNull(Rest) Then Rest = "0"
        If IsDBNull(Rest_Units) Or Rest_Units = "" Then Rest_Units = " "
        If IsDBNull(RateVal) Then RateVal = "0"
        If IsDBNull(Rate2) Then Rate2 = "0"
        If IsDBNull(Rate_Units) Or Rate_Units = "" Then Rate_Units = " "

        Dim x As String
        x = "Insert Into History_Detail (History_Key, Exercise_Counter, Program, Exercise_Code, "
        x = x + "Exercise_Text, Exercise_Special_Instructions, Sets, Repetitions, Repetition_Units, "
        x += "Times_Units, Weight, Weight_Units, Hold, Hold_Units, Rest, Rest_Units, Rate, Rate2, "
        x = x & "Rate_Units, Standard_Flag, ProgramOrder) Values (" & Key.ToString & ", "
        x = x & Exercise_Counter.ToString & ", '" & Program & "', '" & Exercise_Code & "', '"
        Dim y As String
        ' When Security.Program is "E" and GetModule(14) returns False, the text is re-read from
        ' Exercise_Text for the current language inside the transaction, with the unswapped
        ' originals as fallback. Otherwise the shown texts are saved.
        If Security.Program = "E" AndAlso Security.GetModule(14) = False Then
            y = "Select Exercise_Text, Exercise_Special_Instructions from Exercise_Text where "
            y = y + "Exercise_Counter = " & Exercise_Counter.ToString & " and Exercise_Code = '"
            y = y & Exercise_Code & "' and Language_Code = " & Language_Code.ToString
            s2.Open(y, DB, DTrans)
            If s2.EOF Then
                x = x & Replace(OriginalExerText, "'", "''") & "', '" & Replace(OriginalSpecialText, "'", "''") & "', '"
            Else
                x = x & DBQuote(s2.Fields("Exercise_Text").value) & "', '"
                If IsDBNull(s2.Fields("Exercise_Special_Instructions").value) = True Then
                    x += " ', '"
                Else
                    x = x & DBQuote(s2.Fields("Exercise_Special_Instructions").value) & "', '"
                End If
            End If
            s2.Close()
        Else
            x = x & DBQuote(Exercise_Text) & "', '" & DBQuote(Exercise_Special_Instructions) & "', '"
        End If
        ' A blank print stores 0 sets, 0 repetitions and blank units. A pyramid exercise stores 0
        ' sets and 0 repetitions, because its values go to the Pyramids table.
        If PrintBlank = True Then
            x += "0', '0', ' ', ' ', '"
        Else
            If HasPyramids() Then
                x = x + "0', '0', '"
            Else
                x = x + Replace(Sets.ToString, "'", "''") & "', '" & Replace(Repetitions.ToString, "'", "''") & "', '"
            End If
            x = x + Replace(Repetition_Units, "'", "''") & "', '" & Replace(Times_Units, "'", "''") & "', '"
        End If
        ' Weight, hold, rest and rate values and units pass through DeQuote(…, False) and are
        ' stored as quoted text.
        x = x + DeQuote(Weight, False) & "', '" & DeQuote(Weight_Units, False) & "', '" & DeQuote(Hold, False) & "', '" & DeQuote(Hold_Units, False) & "', '"
        x = x + DeQuote(Rest, False) & "', '" & DeQuote(Rest_Units, False) & "', '" & DeQuote(RateVal, False) & "', '" & DeQuote(Rate2, False) & "', '"
        x = x + DeQuote(Rate_Units, False) & "', False, " & POrder.ToString & ") "
        DC.Execute(x, DTrans, False)
        s.Close()
        If Pyramids Is Nothing Then Exit Sub
        ' [Set] numbers the rows from 1 in collection order, and every row carries the exercise's
        ' single Weight_Code.
        For Q As Integer = 0 To Pyramids.Count - 1
            x = "Insert into Pyramids (History_Key, Exercise_Counter, Exercise_Code, "
            x = x & "[Set], Program, Repetitions, Weight, Weight_Code, ProgramOrder) Values ("
            x = x & Key & ", " & Exercise_Counter & ", '" & Exercise_Code
            x = x & "', " & Q + 1 & ", '" & Program & "', " & Pyramids.GetReps(Q) & ", " & Pyramids.GetWeight(Q)
            x += ", " & Weight_Code & ", " & POrder.ToString & ") "
            DC.Execute(x, DTrans, False)
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the exercise as saved in history record Key, optionally limited to one Program.
    ''' History texts and unit descriptions are read, each description is mapped back to its code,
    ''' the pyramids are rebuilt, and the pictures are reloaded.
    ''' </summary>
    Public Sub GetDBHistory(ByVal Key As Long, Optional ByVal Prog As String = "")
        Dim s As New CADORecordset
        Dim v As String

        ' Column positions used below: 8 and 9 the history texts, 10 weight units, 11 sets, 12
        ' repetitions, 13 and 14 repetition and times units, 15 to 21 rest, hold and rate, 25
        ' Program, 26 Weight, 27 AWeight, 28 ASets, 29 ARepetitions, 30 and 31 the current library
        ' texts.
        v = "SELECT Picture, Exercise.Exercise_Counter, Alignment, Exercise_Short_Description, Exercise_Description, "
        v = v + "Exercise_Text.Update_Date, Delete_Flag, Language_Code, History_Detail.Exercise_Text, History_Detail.Exercise_Special_Instructions, "
        v += "History_Detail.Weight_Units, History_Detail.Sets, History_Detail.Repetitions, "
        v += "History_Detail.Repetition_Units, History_Detail.Times_Units, History_Detail.Rest, "
        v += "History_Detail.Rest_Units, History_Detail.Hold, History_Detail.Hold_Units, "
        v += "History_Detail.Rate, History_Detail.Rate2, History_Detail.Rate_Units, "
        v += "Exercise.Exercise_Code, Exercise.Office_Code, CommonName, "
        v = v & "History_Detail.Program, History_Detail.Weight, History_Detail.AWeight, "
        v = v & "History_Detail.ASets, History_Detail.ARepetitions, Exercise_Text.Exercise_Text, Exercise_Text.Exercise_Special_Instructions "
        v = v & " FROM ((Exercise LEFT JOIN Picture ON "
        v = v & "Exercise.Exercise_Counter = Picture.Exercise_Counter and Exercise.Exercise_Code = Picture.Exercise_Code) "
        v = v & "INNER JOIN Exercise_Text ON Exercise.Exercise_Counter "
        v = v & "= Exercise_Text.Exercise_Counter and Exercise.Exercise_Code = Exercise_Text.Exercise_Code) "
        v = v & "INNER JOIN History_Detail On Exercise.Exercise_Counter = "
        v = v & "History_Detail.Exercise_Counter and Exercise.Exercise_Code = "
        v = v & "History_Detail.Exercise_Code WHERE "
        v = v & "((Exercise.Exercise_Counter = (" & Exercise_Counter & ")) and Exercise.Exercise_Code = '"
        v = v & Exercise_Code & "' and Language_Code=0) and History_Key = " & Key
        v = v & " and Picture_Seq=0 "
        If Prog <> "" Then
            v = v & " and History_Detail.Program = '" & Replace(Prog, "'", "''") & "' "
        End If

        s.Open(v, DB, False)
        If Not IsDBNull(s.Fields(0).Value) Then
            Picture = s.Fields(0).Value & ".cmp"
            Alignment = IIf(IsDBNull(s.Fields(2).Value), "S", s.Fields(2).Value)
        End If

        ' A NULL update date becomes "1/1/1900", and a NULL program becomes "M".
        Update_Date = IIf(IsDBNull(s.Fields(5).Value), "1/1/1900", s.Fields(5).Value)
        Office_Code = IIf(IsDBNull(s.Fields(23).Value), "", s.Fields(23).Value)

        Exercise_Short_Description = IIf(IsDBNull(s.Fields(3).Value), "", s.Fields(3).Value)
        Exercise_Description = IIf(IsDBNull(s.Fields(4).Value), "", s.Fields(4).Value)
        Common_Name = IIf(IsDBNull(s.Fields(24).Value), "", s.Fields(24).Value)
        Program = IIf(IsDBNull(s.Fields(25).Value), "M", s.Fields(25).Value)
        If Program = "D" Then Program = "C"

        LanguageCode = 0
        ' When the history row has no text, the current library text from columns 30 and 31 is
        ' used instead.
        If IsDBNull(s.Fields(8).Value) Then
            Exercise_Text = s.Fields(30).Value
            OriginalExerText = s.Fields(30).Value
            If Not IsDBNull(s.Fields(31).Value) Then
                Exercise_Special_Instructions = s.Fields(31).Value
                OriginalSpecialText = s.Fields(31).Value
            Else
                OriginalSpecialText = ""
            End If

        Else
            Exercise_Text = s.Fields(8).Value
            OriginalExerText = s.Fields(8).Value
            If Not IsDBNull(s.Fields(9).Value) Then
                Exercise_Special_Instructions = s.Fields(9).Value
                OriginalSpecialText = s.Fields(9).Value
            Else
                OriginalSpecialText = ""
            End If
        End If
        ' With the UseActual setting at "True", a positive actual value (AWeight, ASets,
        ' ARepetitions) replaces the planned one; otherwise the planned value is used when not
        ' NULL. For example, Sets 3 with ASets 2 gives Sets 2 only when UseActual is on.
        If GetReg("UseActual", "False") = "True" And IsDBNull(s.Fields(27).Value) = False AndAlso s.Fields(27).Value <> "" AndAlso s.Fields(27).Value > 0 Then
            Weight = s.Fields(27).Value
        ElseIf IsDBNull(s.Fields(26).Value) = False Then
            Weight = s.Fields(26).Value
        End If
        If GetReg("UseActual", "False") = "True" And IsDBNull(s.Fields(28).Value) = False AndAlso s.Fields(28).Value > 0 Then
            Sets = s.Fields(28).Value
        ElseIf IsDBNull(s.Fields(11).Value) = False Then
            Sets = s.Fields(11).Value
        End If
        If GetReg("UseActual", "False") = "True" And IsDBNull(s.Fields(29).Value) = False AndAlso s.Fields(29).Value > 0 Then
            Repetitions = s.Fields(29).Value
        ElseIf IsDBNull(s.Fields(12).Value) = False Then
            Repetitions = s.Fields(12).Value
        End If


        ' History keeps unit descriptions, so each code is recovered by finding that description
        ' in language 0. No match gives code 0, and for weight also Qualifier False.
        If IsDBNull(s.Fields(10).Value) Then
            Qualifier = False
        Else
            Weight_Units = s.Fields(10).Value
            DsWeight.MoveFirst()
            Do While Not (DsWeight.Fields("Description").Value = Weight_Units And DsWeight.Fields("LanguageCode").Value = Language_Code)
                DsWeight.MoveNext()
                If DsWeight.EOF Then Exit Do
            Loop
            If DsWeight.EOF Then
                Qualifier = False
                Weight_Code = 0
            Else
                Qualifier = IIf(IsDBNull(DsWeight.Fields("Other").Value), False, True)
                Weight_Code = DsWeight.Fields("Code").Value
            End If

        End If

        If Not IsDBNull(s.Fields(13).Value) Then
            Repetition_Units = s.Fields(13).Value
            DsRep.MoveFirst()
            Do While Not (DsRep.Fields("Description").Value = Repetition_Units And DsRep.Fields("LanguageCode").Value = Language_Code)
                DsRep.MoveNext()
                If DsRep.EOF Then Exit Do
            Loop
            If DsRep.EOF Then
                Repetition_Code = 0
            Else
                Repetition_Code = DsRep.Fields("Code").Value
            End If

        End If

        If Not IsDBNull(s.Fields(14).Value) Then
            Times_Units = s.Fields(14).Value
            DsTimes.MoveFirst()
            Do While Not (DsTimes.Fields("Description").Value = Times_Units And DsTimes.Fields("LanguageCode").Value = Language_Code)
                DsTimes.MoveNext()
                If DsTimes.EOF Then Exit Do
            Loop
            If DsTimes.EOF Then
                Times_Code = 0
                Frequency = 0
            Else
                Times_Code = DsTimes.Fields("Code").Value
                Frequency = DsTimes.Fields("Conversion").Value
            End If

        End If

        If Not IsDBNull(s.Fields(15).Value) Then Rest = s.Fields(15).Value
        If Not IsDBNull(s.Fields(16).Value) Then
            Rest_Units = s.Fields(16).Value
            DsTime.MoveFirst()
            Do While Not (DsTime.Fields("Description").Value = Rest_Units And DsTime.Fields("LanguageCode").Value = Language_Code)
                DsTime.MoveNext()
                If DsTime.EOF Then Exit Do
            Loop
            If DsTime.EOF Then
                Rest_Code = 0
            Else
                Rest_Code = DsTime.Fields("Code").Value
            End If
        End If
        If Not IsDBNull(s.Fields(17).Value) Then Hold = s.Fields(17).Value
        If Not IsDBNull(s.Fields(18).Value) Then
            Hold_Units = s.Fields(18).Value
            DsTime.MoveFirst()
            Do While Not (DsTime.Fields("Description").Value = Hold_Units And DsTime.Fields("LanguageCode").Value = Language_Code)
                DsTime.MoveNext()
                If DsTime.EOF Then Exit Do
            Loop
            If DsTime.EOF Then
                Hold_Code = 0
            Else
                Hold_Code = DsTime.Fields("Code").Value
            End If
        End If
        If Not IsDBNull(s.Fields(19).Value) Then RateVal = s.Fields(19).Value
        If Not IsDBNull(s.Fields(20).Value) Then Rate2 = s.Fields(20).Value
        If Not IsDBNull(s.Fields(21).Value) Then
            Rate_Units = s.Fields(21).Value
            DsTime.MoveFirst()
            Do While Not (DsTime.Fields("Description").Value = Rate_Units And DsTime.Fields("LanguageCode").Value = Language_Code)
                DsTime.MoveNext()
                If DsTime.EOF Then Exit Do
            Loop
            If DsTime.EOF Then
                Rate_Code = 0
            Else
                Rate_Code = DsTime.Fields("Code").Value
            End If
        End If
        s.Close()
        ' Pyramids is rebuilt only when the history has pyramid rows, taken in [Set] order.
        v = "Select [Set], Repetitions, Weight, ARepetitions, AWeight From Pyramids where History_Key = " & Key
        v = v & " and Exercise_Counter = " & Exercise_Counter & " and Exercise_Code = '"
        v = v & Exercise_Code & "' order by [Set]"
        s.Open(v, DB, False)
        If Not s.EOF Then
            Pyramids = New CPyramids
            Do Until s.EOF
                If GetReg("UseActual", "False") = "True" And IsNumber(s.Fields("ARepetitions").Value) And IsNumber(s.Fields("AWeight").Value) Then
                    ' With UseActual on and both actual values numeric, each actual value replaces
                    ' the planned one unless it is 0. For example, Repetitions 10, ARepetitions 0,
                    ' Weight 20 and AWeight 25 give 10 repetitions at 25.
                    Pyramids.AddPyramid(IIf(s.Fields("ARepetitions").Value = 0, s.Fields("Repetitions").Value, s.Fields("ARepetitions").Value), IIf(s.Fields("AWeight").Value = 0, s.Fields("Weight").Value, s.Fields("AWeight").Value))
                Else
                    Pyramids.AddPyramid(s.Fields("Repetitions").Value, s.Fields("Weight").Value)
                End If
                s.MoveNext()
            Loop
        End If
        s.Close()
        Dim q As New CADORecordset

        v = "Select Picture, Picture_Seq, SearchPic from Picture where Picture_Seq > 0 and Exercise_Counter = "
        v += Exercise_Counter.ToString & " and Exercise_Code = '" & Exercise_Code.ToString & "' order by Picture_Seq "
        q.Open(v, DB, False)
        Do Until q.EOF
            Select Case q.Fields("Picture_Seq").value
                Case 1
                    Image1 = q.Fields("Picture").value
                Case 2
                    Image2 = q.Fields("Picture").value
                Case 3
                    Image3 = q.Fields("Picture").value
                Case 4
                    Image4 = q.Fields("Picture").value
            End Select
            If q.Fields("SearchPic").value Then
                If SearchPic1 = "" Then SearchPic1 = q.Fields("Picture").value Else SearchPic2 = q.Fields("Picture").value
            End If
            q.MoveNext()
        Loop
        q.Close()
    End Sub

    ''' <summary>
    ''' Returns the next higher counter within the same Exercise_Code, or -1 when there is none.
    ''' </summary>
    Public Function GetNextExercise() As Short
        Dim t As New CADORecordset
        Dim u As String

        u = "Select Exercise_Counter from Exercise where Exercise_Code = '" & Exercise_Code
        u += "' and Exercise_Counter > " & Exercise_Counter & " order by Exercise_Counter"

        t.Open(u, DB, False)
        If t.EOF Then
            GetNextExercise = -1
        Else
            GetNextExercise = t.Fields(0).Value
        End If
        t.Close()
    End Function
    ''' <summary>
    ''' Returns the next lower counter within the same Exercise_Code, or -1 when there is none.
    ''' </summary>
    Public Function GetPrevExercise() As Short
        Dim t As New CADORecordset
        Dim u As String

        u = "Select Exercise_Counter from Exercise where Exercise_Code = '" & Exercise_Code
        u += "' and Exercise_Counter < " & Exercise_Counter & " order by Exercise_Counter Desc"

        t.Open(u, DB, False)
        If t.EOF Then
            GetPrevExercise = -1
        Else
            GetPrevExercise = t.Fields(0).Value
        End If
        t.Close()
    End Function

    ''' <summary>
    ''' Parses the text in the machine culture, then writes it with "." as decimal separator,
    ''' trimming the space Str puts before non-negative values. For example, "2.5" gives "2.5". Text
    ''' CDbl cannot parse, including an empty string, throws.
    ''' </summary>
    Private Function SqlNumber(ByVal S As String) As String
        Return Str(CDbl(S)).Trim()
    End Function

    ''' <summary>
    ''' Returns the DsPrint description for a phrase code in the given language. Precondition:
    ''' DsPrint holds a row for that code and language, since the scan stops only on a match.
    ''' </summary>
    Private Function GetTextVal(ByVal Code As Short, ByVal Lang As Short) As String
        DsPrint.MoveFirst()
        Do While Not (DsPrint.Fields("LanguageCode").Value = Lang And DsPrint.Fields("Code").Value = Code)
            DsPrint.MoveNext()
        Loop
        GetTextVal = DsPrint.Fields("Description").Value
    End Function
    ''' <summary>
    ''' True when any additional picture (Picture_Seq above 0) exists for this exercise.
    ''' </summary>
    Public Function HasColorPics() As Boolean
        Dim t As New CADORecordset
        Dim u As String
        u = "Select * from Picture where Picture_Seq > 0 and Exercise_Counter = "
        u = u & Exercise_Counter & " and Exercise_Code = '" & Exercise_Code & "'"
        t.Open(u, DB, False)
        If t.EOF Then
            HasColorPics = False
        Else
            HasColorPics = True
        End If
        t.Close()
    End Function
    Public Function GetColorImage(ByVal Index As Short, ByVal PicRight As Boolean) As Drawing.Image
        Dim t As New Leadtools.Codecs.RasterCodecs
        Dim s As New CADORecordset
        Dim v As String
        Dim u As RasterImage

        ' Index is zero-based, so Index 0 reads Picture_Seq 1; the file loaded is PicPath plus the
        ' name plus ".cmp".
        v = "Select Picture from Picture where Picture_Seq = " & Index + 1 & " and Exercise_Counter = "
        v = v & Exercise_Counter & " and Exercise_Code = '" & Exercise_Code & "'"
        s.Open(v, DB, False)
        If s.EOF Then
            GetColorImage = Nothing
            s.Close()
        Else
            Try
                u = t.Load(PicPath & s.Fields("Picture").Value & ".cmp")
            Catch
                s.Close()
                t.Dispose()
                Return Nothing
            End Try
            s.Close()
            GetColorImage = u.ConvertToGdiPlusImage
            u.Dispose()
            ' PicRight mirrors the converted image horizontally. A missing row or a failed load
            ' returns Nothing.
            If PicRight = True Then GetColorImage.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipX)
        End If
        t.Dispose()

    End Function
    Public Function GetImage() As Drawing.Image
        Return GetPrintImage(False)
    End Function
    Public Function GetExportImage() As Drawing.Image
        Return GetPrintImage(True)
    End Function
    ' The line drawing as GetPicture shows it: the "L" file for a left side, else the picture flipped.
    Private Function GetPrintImage(ByVal Export As Boolean) As Drawing.Image
        ' The left file name replaces the seventh character of Picture with "L", e.g.
        ' "123456R.cmp" becomes "123456L.cmp", so Picture must be at least seven characters long.
        Dim PicName As String = Picture
        Dim Flip As Boolean = False
        If Left() = True Then
            PicName = Picture.Substring(0, 6) & "L" & Picture.Substring(7)
            If Not System.IO.File.Exists(PicPath & PicName) Then
                PicName = Picture
                Flip = True
            End If
        End If
        GetPrintImage = If(Export, PIC.GetExportImage(PicPath & PicName), PIC.GetImage(PicPath & PicName))
        If Flip AndAlso GetPrintImage IsNot Nothing Then GetPrintImage.RotateFlip(System.Drawing.RotateFlipType.RotateNoneFlipX)
        ' The water line set in FmAquatics (-1: none): blue across the picture at AquaLine of the scroll
        ' bar's Maximum (100) of its height, as thick for the picture as FmAquatics' 2 pixels on 133.
        If AquaLine <> -1 AndAlso GetPrintImage IsNot Nothing Then
            Using g As Graphics = Graphics.FromImage(GetPrintImage)
                ' For a 400-pixel-high picture with AquaLine 25, the line starts at 400×25\100 =
                ' 100 and is Max(2, 800\133) = 6 pixels thick.
                g.FillRectangle(Brushes.Blue, 0, GetPrintImage.Height * AquaLine \ 100, GetPrintImage.Width, Math.Max(2, GetPrintImage.Height * 2 \ 133))
            End Using
        End If
    End Function
    ''' <summary>
    ''' Shows the line drawing in the viewer. A left side uses the "L" file when it exists, else the
    ''' normal file flipped horizontally in the viewer's own image; a right side loads Picture as
    ''' is.
    ''' </summary>
    Public Sub GetPicture(ByRef ImPic As Leadtools.WinForms.RasterImageViewer)
        If Left() = True Then
            Dim PicName As String
            PicName = Picture.Substring(0, 6) & "L" + Picture.Substring(7)
            If System.IO.File.Exists(PicPath & PicName) Then
                LoadPic(ImPic, PicPath & PicName)
            Else
                LoadPic(ImPic, PicPath & Picture)
                Dim x As New Leadtools.ImageProcessing.FlipCommand
                x.Horizontal = True
                x.Run(ImPic.Image)
            End If
        Else
            LoadPic(ImPic, PicPath & Picture)
        End If
    End Sub
End Class
