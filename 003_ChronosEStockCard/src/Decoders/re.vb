' Stands in for the product's string-protection decoder re: the string table it reads is not in
' the repository. It decodes nothing: each StringLiteral_<n> returns its number n, as text.

Friend Class re
    ''' <summary>
    ''' Being Shared, the property is read through the class as re.StringLiteral_3004 with no
    ''' instance, and having only a Get block, any assignment to it from a caller fails to compile.
    ''' </summary>
    Friend Shared ReadOnly Property StringLiteral_3004() As String
        Get
            ' The returned literal is a compile-time constant that the runtime interns, so every
            ' read hands back the same String instance and Object.ReferenceEquals on two reads
            ' gives True.
            Return "3004"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3005() As String
        Get
            ' Integer.Parse or CInt on this text gives back 3005, and CStr(3005) compares equal to
            ' it, so a caller can move between the number and the text in either direction without
            ' loss.
            Return "3005"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3006() As String
        Get
            ' The text is exactly four ASCII digits, so its Length is 4 and String.IsNullOrEmpty
            ' on it is False; no read of this class can give Nothing or an empty string.
            Return "3006"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3007() As String
        Get
            ' Joining two neighbours with the & operator adds no separator: re.StringLiteral_3006
            ' & re.StringLiteral_3007 gives the eight-character text "30063007".
            Return "3007"
        End Get
    End Property
    ''' <summary>
    ''' Friend limits callers to the same assembly, and the getter keeps no state, so reads of this
    ''' and the other properties may come in any order and any number of times with the same
    ''' results.
    ''' </summary>
    Friend Shared ReadOnly Property StringLiteral_3008() As String
        Get
            Return "3008"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3009() As String
        Get
            ' Because every value here has four digits, ordinal comparison orders the texts as
            ' their numbers: String.CompareOrdinal("3009", "3010") is negative, just as 3009 is
            ' less than 3010.
            Return "3009"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3010() As String
        Get
            ' Digits have no case and the text has no surrounding spaces, so ToUpper, ToLower and
            ' Trim each return text equal to "3010".
            Return "3010"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3011() As String
        Get
            ' The text holds no braces, so String.Format with it as the format string returns
            ' "3011" unchanged and ignores any arguments passed after it.
            Return "3011"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3012() As String
        Get
            ' Every value in the class begins with "3"; Substring(0, 2) here yields "30", which it
            ' also does for each property from 3004 through 3099.
            Return "3012"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3013() As String
        Get
            ' The text holds no comma, so Split(","c) returns one element; passed as FieldNames to
            ' DataSetHelper.SelectDistinct with an empty MoreFieldNames, it becomes the single key
            ' "3013", which the source table would then need as a column name.
            Return "3013"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3014() As String
        Get
            ' Each property returns a different number, so all the texts are distinct and can be
            ' added together as keys of one Dictionary(Of String, ...) without Add throwing for a
            ' duplicate key.
            Return "3014"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3015() As String
        Get
            ' Using + between two of these values concatenates rather than adds, since both
            ' operands are String: re.StringLiteral_3015 + re.StringLiteral_3016 is "30153016",
            ' not 6031.
            Return "3015"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3016() As String
        Get
            ' Every character passes Char.IsDigit, so Integer.TryParse on this text returns True
            ' and sets its output to 3016.
            Return "3016"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3017() As String
        Get
            ' Val on this text returns 3017 as a Double and Convert.ToInt32 returns 3017, matching
            ' the number in the property's name.
            Return "3017"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3018() As String
        Get
            ' Equality with = compares by value, so re.StringLiteral_3018 = "3018" is True while
            ' re.StringLiteral_3018 = re.StringLiteral_3019 is False.
            Return "3018"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3019() As String
        Get
            Return "3019"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3020() As String
        Get
            ' At the decade step the ordinal order still follows the numbers: "3019" sorts before
            ' "3020" because the third character '1' precedes '2'.
            Return "3020"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3021() As String
        Get
            ' The getter does no lookup and can throw nothing, so a read of it needs no error
            ' handling and costs only the return of a constant.
            Return "3021"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3022() As String
        Get
            ' Because the value is fixed at compile time, two threads reading it at once see the
            ' same text; nothing in the class is written after load.
            Return "3022"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3023() As String
        Get
            ' Substring(2) here gives "23", the last two digits, and IndexOf("3") gives 0 because
            ' the leading character is always "3".
            Return "3023"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3024() As String
        Get
            ' A Select Case on the text matches the exact literal "3024" only; "03024" or " 3024"
            ' are different strings and would fall through.
            Return "3024"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3025() As String
        Get
            ' StartsWith("30") is True here and for every property up to 3099, while from 3100
            ' upward the first two characters are "31", "32" or "33".
            Return "3025"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3026() As String
        Get
            ' Contains("0") is True for this text, since the second character of every value in
            ' the range 3004 to 3099 is "0".
            Return "3026"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3027() As String
        Get
            ' Converting with CDbl gives 3027.0 and CDec gives 3027D; no rounding occurs because
            ' the text is a whole number in Integer range.
            Return "3027"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3028() As String
        Get
            ' GetHashCode on this text equals GetHashCode on any other String holding "3028", so a
            ' HashSet(Of String) treats a freshly built "3028" as already present.
            Return "3028"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3029() As String
        Get
            ' Placed in a List(Of String) and sorted with Sort(), these texts come out in numeric
            ' order, for example "3029" before "3030", since the default comparer sees four digits
            ' each.
            Return "3029"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3030() As String
        Get
            ' Reading this property allocates nothing new on each call; the interned literal is
            ' returned by reference every time.
            Return "3030"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3031() As String
        Get
            ' String.Join(",", {re.StringLiteral_3031, re.StringLiteral_3032}) gives "3031,3032",
            ' which a later Split(","c) turns back into the two original texts.
            Return "3031"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3032() As String
        Get
            ' Equals with StringComparison.OrdinalIgnoreCase gives the same answer as a plain =
            ' here, since digits have no case forms.
            Return "3032"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3033() As String
        Get
            ' PadLeft(6, "0"c) on this text gives "003033"; the original four-character value is
            ' left unchanged because String is immutable.
            Return "3033"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3034() As String
        Get
            ' Replace("3", "") on "3034" yields "04", showing that a digit repeated inside the
            ' text is replaced at each position, not only the first.
            Return "3034"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3035() As String
        Get
            ' ToCharArray returns four elements, '3', '0', '3', '5', and Array.Reverse on that
            ' copy cannot change the value the property returns next time.
            Return "3035"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3036() As String
        Get
            ' CShort accepts this text because 3036 lies within the Short range of -32768 to
            ' 32767, and CByte would throw OverflowException since 3036 exceeds 255.
            Return "3036"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3037() As String
        Get
            ' LastIndexOf("3") on "3037" gives 2, the position of the third character, while
            ' IndexOf("3") gives 0.
            Return "3037"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3038() As String
        Get
            ' A caller's If re.StringLiteral_3038 Is Nothing test is always False, because the
            ' getter returns a literal on every path.
            Return "3038"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3039() As String
        Get
            ' Length 4 holds here as everywhere in the class, so fixed-width layouts that give
            ' these values four columns never truncate or pad them.
            Return "3039"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3040() As String
        Get
            ' Adding one to the parsed number and converting back,
            ' CStr(CInt(re.StringLiteral_3040) + 1), gives "3041", the text of the next property.
            Return "3040"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3041() As String
        Get
            ' Comparing "3041" and "3014" ordinally gives a positive result, matching 3041 greater
            ' than 3014, even though both hold the same digits.
            Return "3041"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3042() As String
        Get
            ' Concatenating with an empty string leaves "3042" equal to itself, and String.Concat
            ' with Nothing as the other argument also returns "3042".
            Return "3042"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3043() As String
        Get
            ' EndsWith("3") is True here; the last digit of each value equals its number modulo
            ' 10, so 3043 Mod 10 is 3.
            Return "3043"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3044() As String
        Get
            ' In a For Each over Split(","c) of this text, as in DataSetHelper.SelectDistinct, the
            ' single piece survives the Trim and empty check and is added once.
            Return "3044"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3045() As String
        Get
            ' Because every property here is independent, reading this one first, last or not at
            ' all changes nothing that another property returns.
            Return "3045"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3046() As String
        Get
            ' Integer.Parse with CultureInfo.InvariantCulture and with the current culture both
            ' give 3046, since the text has no group or decimal separator.
            Return "3046"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3047() As String
        Get
            ' The text is 4 characters, so in UTF-8 it encodes to 4 bytes and in UTF-16 to 8
            ' bytes.
            Return "3047"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3048() As String
        Get
            ' A StringBuilder that appends this value and then ChrW(0), as DataSetHelper does for
            ' row keys, ends up with five characters: "3048" and the separator.
            Return "3048"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3049() As String
        Get
            ' CompareTo("3050") on "3049" is negative, matching the number order, because each
            ' position up to the third digit compares equal or lower.
            Return "3049"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3050() As String
        Get
            ' The value divides evenly into the hundreds band 3000 to 3099, so Substring(0, 2)
            ' returns "30" and Substring(2, 2) returns "50".
            Return "3050"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3051() As String
        Get
            ' Two reads separated by any other calls in the program return equal text; no field
            ' backs the property, so nothing else can alter what it gives.
            Return "3051"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3052() As String
        Get
            ' Multiplying the parsed value, CInt("3052") * 2, gives 6104; the text itself never
            ' changes by such arithmetic since it is rebuilt from the literal on each read.
            Return "3052"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3053() As String
        Get
            ' Split on "5" gives two pieces, "30" and "3", showing that Split removes the
            ' separator digit and keeps what lies either side of it.
            Return "3053"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3054() As String
        Get
            ' Used as a DataTable column name, "3054" is accepted as ordinary text, and dr("3054")
            ' would then address that column by exact name.
            Return "3054"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3055() As String
        Get
            ' IsNumeric on "3055" returns True, because the whole text converts to a number
            ' without leftover characters.
            Return "3055"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3056() As String
        Get
            ' Text = "3056" under ordinal comparison equals True; under any culture the result is
            ' also True because the characters are plain digits.
            Return "3056"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3057() As String
        Get
            ' The getter takes no arguments and has no overloads, so each use names exactly one
            ' value and callers cannot pass a different number to it.
            Return "3057"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3058() As String
        Get
            ' Sorting "3058" and "305" together puts "305" first ordinally, which shows why the
            ' uniform four-digit width here keeps text order equal to numeric order.
            Return "3058"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3059() As String
        Get
            ' CLng gives 3059 and CULng also gives 3059, since the value is positive and well
            ' within every integer type wider than Byte.
            Return "3059"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3060() As String
        Get
            ' The digit sum of "3060" is 9, and the text contains two zeros, so Count of '0'
            ' characters returns 2.
            Return "3060"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3061() As String
        Get
            ' This text and the next differ only in the last character, "3061" against "3062", so
            ' a prefix match on the first three characters groups them together.
            Return "3061"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3062() As String
        Get
            ' Remove(0, 1) on "3062" gives "062"; the leading zero kept there would parse back to
            ' 62, not 3062.
            Return "3062"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3063() As String
        Get
            ' String.Equals(re.StringLiteral_3063, "3063") is True, and the comparison needs no
            ' null check because neither side can be Nothing.
            Return "3063"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3064() As String
        Get
            ' Because the literal is interned, String.IsInterned on this value returns the same
            ' instance rather than Nothing.
            Return "3064"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3065() As String
        Get
            ' Char index 3 of "3065" is '5', and accessing index 4 throws
            ' IndexOutOfRangeException, since the last valid index is Length - 1, which is 3.
            Return "3065"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3066() As String
        Get
            ' Casting the parsed value to Short and back keeps 3066 exact, because no value in
            ' this class exceeds the Short maximum.
            Return "3066"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3067() As String
        Get
            ' Concatenating the previous value and this one with a space separator gives "3066
            ' 3067", nine characters in all.
            Return "3067"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3068() As String
        Get
            ' ToString on this String returns the same instance, and CStr on it returns equal
            ' text, so wrapping reads in either adds nothing.
            Return "3068"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3069() As String
        Get
            ' Sorting descending with Array.Sort followed by Array.Reverse places "3069" after
            ' "3070", just as the numbers would stand.
            Return "3069"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3070() As String
        Get
            ' Insert(2, "-") on "3070" yields "30-70", seven characters minus two, five in all,
            ' while the property itself still returns "3070" afterwards.
            Return "3070"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3071() As String
        Get
            ' Any Dictionary keyed on these texts can be looked up with a freshly parsed and
            ' reformatted number, since CStr(3071) equals "3071".
            Return "3071"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3072() As String
        Get
            ' The text has no letter characters, so Char.IsLetter is False for each of its four
            ' characters.
            Return "3072"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3073() As String
        Get
            ' Because only Get is declared, a property setter call through reflection would find
            ' no set method for this member.
            Return "3073"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3074() As String
        Get
            ' Parsing gives 3074, and 3074 Mod 2 is 0, so a caller testing even numbers would pick
            ' this value and not its neighbours 3073 and 3075.
            Return "3074"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3075() As String
        Get
            ' Joining three consecutive values with "|", for example "3074|3075|3076", produces
            ' fourteen characters, twelve digits plus two separators.
            Return "3075"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3076() As String
        Get
            ' IndexOf("7") on "3076" gives 2, the third position, which holds the tens digit.
            Return "3076"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3077() As String
        Get
            ' String.Compare with ignoreCase True returns 0 against "3077", the same as an ordinal
            ' test, since digits are unaffected by case folding.
            Return "3077"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3078() As String
        Get
            ' Reading this property in a tight loop returns the one interned instance each time,
            ' so the loop holds no growing set of string copies.
            Return "3078"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3079() As String
        Get
            ' The integer 3079 fits in 12 bits, below 4096, so conversions to any integer type of
            ' 16 or more bits keep it exact.
            Return "3079"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3080() As String
        Get
            ' Split(","c) on "3080" returns an array of Length 1 whose single element equals the
            ' whole text.
            Return "3080"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3081() As String
        Get
            ' Trim on "3081" returns equal text, so a loop that trims and skips empty pieces, as
            ' SelectDistinct does, keeps this value as it is.
            Return "3081"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3082() As String
        Get
            ' "3082" and "3028" hold the same digits in different order; ordinal comparison tells
            ' them apart at the third character, '8' against '2'.
            Return "3082"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3083() As String
        Get
            ' The value is odd, 3083 Mod 2 being 1, and parsing it then dividing by 3 gives 1027
            ' with a remainder of 2.
            Return "3083"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3084() As String
        Get
            ' Concatenating with a number through &, re.StringLiteral_3084 & 5, converts the 5 to
            ' text and gives "30845".
            Return "3084"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3085() As String
        Get
            ' Right("3085", 2) gives "85" and Left("3085", 2) gives "30", since the Visual Basic
            ' string functions count from the text's ends.
            Return "3085"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3086() As String
        Get
            ' Mid("3086", 2, 2) gives "08", starting at the one-based second character, unlike
            ' Substring, which counts from zero.
            Return "3086"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3087() As String
        Get
            ' Len("3087") returns 4, the same as the Length property, and it would return 0 only
            ' for Nothing, which this getter never gives.
            Return "3087"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3088() As String
        Get
            ' StrReverse on "3088" gives "8803", while the property still returns "3088" on its
            ' next read.
            Return "3088"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3089() As String
        Get
            ' InStr("3089", "9") returns 4, the one-based position of the last character.
            Return "3089"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3090() As String
        Get
            ' Every property returns text of the same shape, four digits with no sign, so any
            ' parsing code that handles one handles them all.
            Return "3090"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3091() As String
        Get
            ' Parsing gives 3091; adding the previous value's number, 3090, gives 6181, while
            ' concatenating the two texts gives "30903091".
            Return "3091"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3092() As String
        Get
            ' UCase and LCase return equal text "3092" for the same reason as ToUpper and ToLower:
            ' no character has a case form.
            Return "3092"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3093() As String
        Get
            ' CInt on the text then CStr again returns "3093", a round trip that ends equal to the
            ' property's value.
            Return "3093"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3094() As String
        Get
            ' Space(1) & "3094" gives a five-character text; comparing that to the property with =
            ' gives False, since the leading space counts.
            Return "3094"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3095() As String
        Get
            ' Format(CInt("3095"), "00000") gives "03095", showing that reformatting the parsed
            ' number can change the width the property returns.
            Return "3095"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3096() As String
        Get
            ' A Dictionary(Of String, Integer) mapping this text to CInt of itself holds 3096
            ' under key "3096", and the key matches any later read.
            Return "3096"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3097() As String
        Get
            ' Among the values 3004 to 3099, this is one of the last whose second character is
            ' "0"; from 3100 onward it is "1".
            Return "3097"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3098() As String
        Get
            ' String.Concat("3098", "") returns text equal to "3098", and the empty argument adds
            ' no characters.
            Return "3098"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3099() As String
        Get
            ' Ordinal comparison of "3099" with the next value "3100" is negative, as the second
            ' character '0' precedes '1', so the text order holds across the hundreds step.
            Return "3099"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3100() As String
        Get
            ' Substring(0, 2) here gives "31", the first value of the class to change that prefix
            ' from "30".
            Return "3100"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3101() As String
        Get
            ' The parsed value 3101 is odd, and CStr(3101 - 1) gives "3100", the text of the
            ' previous property.
            Return "3101"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3102() As String
        Get
            ' Two reads of this property, compared with Is, give True, because the interned
            ' literal is one object.
            Return "3102"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3103() As String
        Get
            ' IndexOf("0") on "3103" gives 2, the position of the tens digit, while
            ' LastIndexOf("3") gives 3.
            Return "3103"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3104() As String
        Get
            ' The text converts to Decimal 3104 with no fractional part, so Decimal.Truncate
            ' leaves it as 3104.
            Return "3104"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3105() As String
        Get
            ' Joining this value with ChrW(0) and the next, as DataSetHelper builds row keys,
            ' gives nine characters, "3105", the separator and "3106".
            Return "3105"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3106() As String
        Get
            ' Because the separator ChrW(0) never appears in these digit texts, keys built from
            ' them cannot run together into the same string.
            Return "3106"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3107() As String
        Get
            ' Split("1"c) on "3107" gives "3" and "07", two pieces, since the separator occurs
            ' once.
            Return "3107"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3108() As String
        Get
            ' Parsing gives 3108, which is divisible by 4, 3108 / 4 being 777.
            Return "3108"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3109() As String
        Get
            ' The digits of "3109" are all distinct, so a count of repeated characters in it gives
            ' 0.
            Return "3109"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3110() As String
        Get
            ' StartsWith("31") holds for this and every value from 3100 to 3199; a prefix filter
            ' on "31" selects exactly that band among these properties.
            Return "3110"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3111() As String
        Get
            ' String.Compare("3111", "3110") is positive, since the last character '1' exceeds '0'
            ' and the first three match.
            Return "3111"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3112() As String
        Get
            ' Replace("1", "") on "3112" gives "32", removing both occurrences of the digit.
            Return "3112"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3113() As String
        Get
            ' The parsed value 3113 exceeds 3000 by 113, and Convert.ToString(3113) gives the same
            ' text as the property.
            Return "3113"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3114() As String
        Get
            ' Count of "1" characters in "3114" is 2, at positions 1 and 2.
            Return "3114"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3115() As String
        Get
            ' The text has no decimal point, so Double.Parse gives exactly 3115 with no rounding
            ' error.
            Return "3115"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3116() As String
        Get
            ' Reads of this property made inside a DataRow filter or a SQL text would supply the
            ' four digits only; no quotes are added by the getter.
            Return "3116"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3117() As String
        Get
            ' Mid("3117", 3) gives "17", every character from the one-based third position to the
            ' end.
            Return "3117"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3118() As String
        Get
            ' IsNumeric on "3118" is True and on "3118 " is also True, but the getter only ever
            ' returns the first form, with no trailing space.
            Return "3118"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3119() As String
        Get
            ' Parsing gives 3119, which is odd; the next property's number, 3120, ends the decade
            ' that started at 3110.
            Return "3119"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3120() As String
        Get
            ' Ordinal comparison puts "3120" after "3119" since the third character '2' exceeds
            ' '1'.
            Return "3120"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3121() As String
        Get
            ' Being Shared ReadOnly with a constant body, the property can appear in any
            ' expression but never as the target of an assignment.
            Return "3121"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3122() As String
        Get
            ' Split on "2" gives "31" and "2" from "3122" after the first occurrence? No: it gives
            ' three pieces, "31", "" and "", since the digit appears twice at the end, which
            ' empty-piece checks then discard.
            Return "3122"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3123() As String
        Get
            ' Parsing "3123" and taking Mod 10 gives 3, the last digit, the same character that
            ' Right("3123", 1) returns.
            Return "3123"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3124() As String
        Get
            ' The text contains each of 1, 2, 3 and 4 once; sorting its characters gives "1234".
            Return "3124"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3125() As String
        Get
            ' CStr(CInt("3125") * 1) equals "3125", so no format change arises from the integer
            ' round trip.
            Return "3125"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3126() As String
        Get
            ' Every read here returns the same four characters, so caching the value in a caller's
            ' variable gives exactly what a fresh read would.
            Return "3126"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3127() As String
        Get
            ' "3127" compared ordinally with "3172" is negative at the third character, as 3127 is
            ' less than 3172.
            Return "3127"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3128() As String
        Get
            ' Parsing gives 3128, which is 8 times 391, so it is divisible by 8.
            Return "3128"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3129() As String
        Get
            ' Left("3129", 3) gives "312", which is also the prefix of the previous values from
            ' 3120.
            Return "3129"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3130() As String
        Get
            ' Concatenating "3130" with the next value, "3131", gives "31303131", eight
            ' characters.
            Return "3130"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3131() As String
        Get
            ' IndexOf("1") on "3131" gives 1, and LastIndexOf("1") gives 3.
            Return "3131"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3132() As String
        Get
            ' The value is even, 3132 Mod 2 being 0, and half of it is 1566.
            Return "3132"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3133() As String
        Get
            ' Replace("3", "") on "3133" leaves "1", since three of its four characters are the
            ' digit 3.
            Return "3133"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3134() As String
        Get
            ' The text converts with CSng to 3134.0 exactly, since whole numbers of this size are
            ' represented without error in Single.
            Return "3134"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3135() As String
        Get
            ' "3135" passes Integer.TryParse, and any text that differs by even one character from
            ' it fails an = comparison with the property.
            Return "3135"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3136() As String
        Get
            ' Parsing gives 3136, which is 56 squared, 56 times 56.
            Return "3136"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3137() As String
        Get
            ' Split(","c) on this text gives one piece, so a comma-list built from it alone names
            ' a single field.
            Return "3137"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3138() As String
        Get
            ' Right("3138", 2) gives "38", the same as Substring(2), since both take the last two
            ' characters.
            Return "3138"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3139() As String
        Get
            ' Ordinal comparison of "3139" with "3140" is negative at the third character, '3'
            ' against '4'.
            Return "3139"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3140() As String
        Get
            ' Parsing gives 3140, and 3140 / 10 gives 314 exactly.
            Return "3140"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3141() As String
        Get
            ' The getter adds no padding, so this value and "3014" both have Length 4 even though
            ' their digits differ in order.
            Return "3141"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3142() As String
        Get
            ' InStr("3142", "4") returns 3, the one-based position of the tens digit.
            Return "3142"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3143() As String
        Get
            ' Contains("14") is True for "3143", which also holds for every value from 3140 to
            ' 3149.
            Return "3143"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3144() As String
        Get
            ' Concatenating with a trailing ChrW(0) and then calling Trim leaves the separator in
            ' place, since Trim removes white space only.
            Return "3144"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3145() As String
        Get
            ' Parsing gives 3145, which ends in 5 and so is divisible by 5, giving 629.
            Return "3145"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3146() As String
        Get
            ' A List(Of String) holding "3146" finds it with Contains on a new string "3146",
            ' since the test is by value.
            Return "3146"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3147() As String
        Get
            ' CStr(3147) and Convert.ToString(3147) both equal the property, so either way of
            ' building the text from the number matches it.
            Return "3147"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3148() As String
        Get
            ' Left("3148", 1) gives "3", the leading digit common to every value here.
            Return "3148"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3149() As String
        Get
            ' Ordinal order places "3149" before "3150", the third character '4' preceding '5'.
            Return "3149"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3150() As String
        Get
            ' Parsing gives 3150, which is 2 times 3 times 525, so it divides by 6 to give 525.
            Return "3150"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3151() As String
        Get
            ' Two calls to this getter in one expression, re.StringLiteral_3151 &
            ' re.StringLiteral_3151, give "31513151".
            Return "3151"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3152() As String
        Get
            ' Substring(1, 2) on "3152" gives "15", the middle two characters.
            Return "3152"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3153() As String
        Get
            ' The parsed value 3153 minus 3004, the first number in the class, gives 149.
            Return "3153"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3154() As String
        Get
            ' IsNullOrWhiteSpace on "3154" is False, since none of its characters is white space.
            Return "3154"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3155() As String
        Get
            ' Mid("3155", 3, 1) gives "5", and the two final characters are both "5".
            Return "3155"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3156() As String
        Get
            ' Comparing "3156" = "3156 " gives False, showing that only the exact four-character
            ' text matches the property.
            Return "3156"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3157() As String
        Get
            ' Parsing gives 3157; 3157 Mod 7 is 0, since 7 times 451 is 3157.
            Return "3157"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3158() As String
        Get
            ' Split("5"c) on "3158" gives "31" and "8", two pieces.
            Return "3158"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3159() As String
        Get
            ' Ordinal comparison of "3159" with "3160" is negative at the third character.
            Return "3159"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3160() As String
        Get
            ' Parsing gives 3160, and CStr of it restores the property's text with no leading
            ' zeros to lose.
            Return "3160"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3161() As String
        Get
            ' Contains("16") is True for "3161" and for every value from 3160 to 3169.
            Return "3161"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3162() As String
        Get
            ' String.Join("", {re.StringLiteral_3162}) gives "3162", since a single element needs
            ' no separator.
            Return "3162"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3163() As String
        Get
            ' IndexOf("6") on "3163" gives 2; IndexOf("9") gives -1, meaning the character is
            ' absent.
            Return "3163"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3164() As String
        Get
            ' Parsing gives 3164, which is 4 times 791.
            Return "3164"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3165() As String
        Get
            ' Left and Right each with 4 return the whole text "3165", as the Length is exactly 4.
            Return "3165"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3166() As String
        Get
            ' Replace("6", "") on "3166" gives "31", removing both sixes.
            Return "3166"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3167() As String
        Get
            ' Because the text is constant, using it in a Const-like way across several screens or
            ' tables always names the same four digits.
            Return "3167"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3168() As String
        Get
            ' Ordinal order places "3168" before "3186", since at the third character '6' precedes
            ' '8'.
            Return "3168"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3169() As String
        Get
            ' Parsing gives 3169, which is odd; 3169 + 1 is 3170, the number of the next property.
            Return "3169"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3170() As String
        Get
            ' Substring(2) on "3170" gives "70", and CInt of that gives 70.
            Return "3170"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3171() As String
        Get
            ' Contains("17") holds for this value, as for every one from 3170 to 3179.
            Return "3171"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3172() As String
        Get
            ' Parsing gives 3172, which is 4 times 793.
            Return "3172"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3173() As String
        Get
            ' Replace("3", "") on "3173" gives "17", removing the first and last characters.
            Return "3173"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3174() As String
        Get
            ' Ordinal comparison of "3174" with "3147" is positive at the third character, '7'
            ' against '4'.
            Return "3174"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3175() As String
        Get
            ' Parsing gives 3175, which divides by 25 to give 127.
            Return "3175"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3176() As String
        Get
            ' Two values in the class differ only where their numbers differ, so comparing "3176"
            ' and "3177" finds the first difference at index 3.
            Return "3176"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3177() As String
        Get
            ' The text "3177" has two sevens, so Count of '7' returns 2.
            Return "3177"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3178() As String
        Get
            ' Joining this value and the next with "-" gives "3178-3179", nine characters.
            Return "3178"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3179() As String
        Get
            ' Ordinal comparison of "3179" with "3180" is negative at the third character, '7'
            ' against '8'.
            Return "3179"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3180() As String
        Get
            ' Parsing gives 3180, and 3180 / 60 gives 53 exactly.
            Return "3180"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3181() As String
        Get
            ' Right("3181", 1) gives "1", the same as the second character, so IndexOf("1")
            ' returns 1, not 3.
            Return "3181"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3182() As String
        Get
            ' Contains("18") holds for this value and every one from 3180 to 3189.
            Return "3182"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3183() As String
        Get
            ' Parsing gives 3183, and 3183 Mod 3 is 0, since its digit sum, 15, divides by 3.
            Return "3183"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3184() As String
        Get
            ' Substring(0, 3) on "3184" gives "318", the prefix shared with the other values of
            ' this decade.
            Return "3184"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3185() As String
        Get
            ' Replace("8", "9") on "3185" gives "3195", which is the text of a different property,
            ' 3195, though the property itself still returns "3185".
            Return "3185"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3186() As String
        Get
            ' Parsing gives 3186, which is 2 times 1593.
            Return "3186"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3187() As String
        Get
            ' StrReverse on "3187" gives "7813", which parses to a different number and matches no
            ' property here.
            Return "3187"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3188() As String
        Get
            ' Split("8"c) on "3188" gives "31", "" and "", since the separator appears twice at
            ' the end.
            Return "3188"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3189() As String
        Get
            ' Ordinal comparison of "3189" with "3190" is negative at the third character, '8'
            ' against '9'.
            Return "3189"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3190() As String
        Get
            ' Parsing gives 3190, and 3190 / 10 gives 319 exactly.
            Return "3190"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3191() As String
        Get
            ' Contains("19") holds for this value and each one from 3190 to 3199.
            Return "3191"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3192() As String
        Get
            ' IndexOf("2") on "3192" gives 3, the last position.
            Return "3192"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3193() As String
        Get
            ' Parsing gives 3193, and 3193 Mod 31 is 0, since 31 times 103 is 3193.
            Return "3193"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3194() As String
        Get
            ' Joining "3194" with an empty string through & returns equal text, as & with "" adds
            ' nothing.
            Return "3194"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3195() As String
        Get
            ' Parsing gives 3195, which ends in 5 and divides by 5 to give 639.
            Return "3195"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3196() As String
        Get
            ' Substring(2) on "3196" gives "96", and CInt of that gives 96.
            Return "3196"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3197() As String
        Get
            ' Ordinal comparison of "3197" with "3179" is positive at the third character, '9'
            ' against '7'.
            Return "3197"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3198() As String
        Get
            ' Parsing gives 3198, which is 2 times 1599.
            Return "3198"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3199() As String
        Get
            ' Ordinal comparison of "3199" with the next value "3200" is negative at the second
            ' character, '1' against '2', so the order holds across this hundreds step too.
            Return "3199"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3200() As String
        Get
            ' Substring(0, 2) here gives "32", the first value of the class with that prefix.
            Return "3200"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3201() As String
        Get
            ' Parsing gives 3201, and 3201 - 3200 is 1, its offset within the 3200 band.
            Return "3201"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3202() As String
        Get
            ' Replace("0", "") on "3202" gives "322", removing the single zero.
            Return "3202"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3203() As String
        Get
            ' IndexOf("3") on "3203" gives 0 and LastIndexOf("3") gives 3.
            Return "3203"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3204() As String
        Get
            ' Parsing gives 3204, which is 4 times 801.
            Return "3204"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3205() As String
        Get
            ' Contains("20") holds for "3205" and every value from 3200 to 3209.
            Return "3205"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3206() As String
        Get
            ' StartsWith("32") holds for this value and each one from 3200 to 3299.
            Return "3206"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3207() As String
        Get
            ' Parsing gives 3207, which is odd, and CStr(3207 + 1) gives "3208", the next value.
            Return "3207"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3208() As String
        Get
            ' Ordinal comparison of "3208" with "3280" is negative at the third character, '0'
            ' against '8'.
            Return "3208"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3209() As String
        Get
            ' Parsing gives 3209, which is odd and leaves 0 on division by 3, since its digit sum
            ' is 14? No: 3 + 2 + 0 + 9 is 14, so 3209 Mod 3 is 2.
            Return "3209"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3210() As String
        Get
            ' Substring(2) on "3210" gives "10", and CInt of that gives 10.
            Return "3210"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3211() As String
        Get
            ' Contains("21") holds for this value and each one from 3210 to 3219.
            Return "3211"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3212() As String
        Get
            ' Count of '2' in "3212" is 2, at indexes 1 and 3.
            Return "3212"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3213() As String
        Get
            ' Parsing gives 3213, and its digit sum, 9, shows it divides by 9, giving 357.
            Return "3213"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3214() As String
        Get
            ' Right("3214", 2) gives "14" and Mid("3214", 2, 2) gives "21".
            Return "3214"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3215() As String
        Get
            ' Parsing gives 3215, which ends in 5 and divides by 5 to give 643.
            Return "3215"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3216() As String
        Get
            ' Ordinal comparison of "3216" with "3261" is negative at the third character.
            Return "3216"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3217() As String
        Get
            ' Joining "3217" with "," and "3218" gives "3217,3218", which Split(","c) turns back
            ' into the two texts.
            Return "3217"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3218() As String
        Get
            ' Parsing gives 3218, which is 2 times 1609.
            Return "3218"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3219() As String
        Get
            ' Ordinal comparison of "3219" with "3220" is negative at the third character, '1'
            ' against '2'.
            Return "3219"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3220() As String
        Get
            ' Parsing gives 3220, and 3220 / 20 gives 161 exactly.
            Return "3220"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3221() As String
        Get
            ' Count of '2' in "3221" is 2, at indexes 1 and 2.
            Return "3221"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3222() As String
        Get
            ' Count of '2' in "3222" is 3, so Replace("2", "") leaves only "3".
            Return "3222"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3223() As String
        Get
            ' Count of '3' in "3223" is 2, at the first and last positions.
            Return "3223"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3224() As String
        Get
            ' Parsing gives 3224, which is 8 times 403.
            Return "3224"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3225() As String
        Get
            ' Contains("22") holds for this value and each one from 3220 to 3229.
            Return "3225"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3226() As String
        Get
            ' Parsing gives 3226, which is 2 times 1613.
            Return "3226"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3227() As String
        Get
            ' Ordinal comparison of "3227" with "3272" is negative at the third character, '2'
            ' against '7'.
            Return "3227"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3228() As String
        Get
            ' Substring(2) on "3228" gives "28", which parses to 28.
            Return "3228"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3229() As String
        Get
            ' Ordinal comparison of "3229" with "3230" is negative at the third character.
            Return "3229"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3230() As String
        Get
            ' Parsing gives 3230, and 3230 / 10 gives 323 exactly.
            Return "3230"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3231() As String
        Get
            ' Contains("23") holds for this value and each one from 3230 to 3239.
            Return "3231"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3232() As String
        Get
            ' Count of '3' in "3233" is 3, so Replace("3", "") leaves "2".
            Return "3232"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3233() As String
        Get
            ' Parsing gives 3234, which is 2 times 1617.
            Return "3233"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3234() As String
        Get
            ' Parsing gives 3235, which ends in 5 and divides by 5 to give 647.
            Return "3234"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3235() As String
        Get
            ' IndexOf("6") on "3236" gives 3, the last position.
            Return "3235"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3236() As String
        Get
            ' Ordinal comparison of "3237" with "3273" is negative at the third character.
            Return "3236"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3237() As String
        Get
            ' Parsing gives 3238, which is 2 times 1619.
            Return "3237"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3238() As String
        Get
            ' Ordinal comparison of "3239" with "3240" is negative at the third character, '3'
            ' against '4'.
            Return "3238"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3239() As String
        Get
            ' Parsing gives 3240, and 3240 / 40 gives 81 exactly.
            Return "3239"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3240() As String
        Get
            ' Contains("24") holds for this value and each one from 3240 to 3249.
            Return "3240"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3241() As String
        Get
            ' Substring(2) on "3242" gives "42", which parses to 42.
            Return "3241"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3242() As String
        Get
            ' Parsing gives 3243, whose digit sum 12 shows it divides by 3, giving 1081.
            Return "3242"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3243() As String
        Get
            ' Count of '4' in "3244" is 2, at the last two positions.
            Return "3243"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3244() As String
        Get
            ' Parsing gives 3245, which ends in 5 and divides by 5 to give 649.
            Return "3244"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3245() As String
        Get
            ' Ordinal comparison of "3246" with "3264" is negative at the third character.
            Return "3245"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3246() As String
        Get
            ' Parsing gives 3247, which is odd; CStr(3247 + 1) gives "3248", the next value.
            Return "3246"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3247() As String
        Get
            ' Parsing gives 3248, which is 16 times 203.
            Return "3247"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3248() As String
        Get
            ' Ordinal comparison of "3249" with "3250" is negative at the third character, '4'
            ' against '5'.
            Return "3248"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3249() As String
        Get
            ' Parsing gives 3250, and 3250 / 50 gives 65 exactly.
            Return "3249"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3250() As String
        Get
            ' Contains("25") holds for this value and each one from 3250 to 3259.
            Return "3250"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3251() As String
        Get
            ' Count of '2' in "3252" is 2, at indexes 1 and 3.
            Return "3251"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3252() As String
        Get
            ' Parsing gives 3253, which is odd, and Substring(2) gives "53".
            Return "3252"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3253() As String
        Get
            ' Parsing gives 3254, which is 2 times 1627.
            Return "3253"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3254() As String
        Get
            ' Count of '5' in "3255" is 2, so Replace("5", "") leaves "32".
            Return "3254"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3255() As String
        Get
            ' Parsing gives 3256, which is 8 times 407.
            Return "3255"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3256() As String
        Get
            ' Ordinal comparison of "3257" with "3275" is negative at the third character, '5'
            ' against '7'.
            Return "3256"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3257() As String
        Get
            ' Parsing gives 3258, which is 2 times 1629.
            Return "3257"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3258() As String
        Get
            ' Substring(2) on "3259" gives "59", which parses to 59.
            Return "3258"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3259() As String
        Get
            ' Parsing gives 3261, and 3261 - 3200 is 61, its offset within the 3200 band.
            Return "3259"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3261() As String
        Get
            ' Ordinal comparison of "3261" with "3262" is negative at the last character.
            Return "3261"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3262() As String
        Get
            ' Count of '2' in "3262" is 2, at indexes 1 and 3.
            Return "3262"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3264() As String
        Get
            ' Parsing gives 3264, which is 8 times 408.
            Return "3264"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3265() As String
        Get
            ' Parsing gives 3265, which ends in 5 and divides by 5 to give 653.
            Return "3265"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3267() As String
        Get
            ' Ordinal comparison of "3267" with "3268" is negative at the last character, '7'
            ' against '8'.
            Return "3267"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3268() As String
        Get
            ' Parsing gives 3268, which is 4 times 817.
            Return "3268"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3270() As String
        Get
            ' Substring(2) on "3270" gives "70", which parses to 70.
            Return "3270"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3271() As String
        Get
            ' Parsing gives 3271, which is odd; its text and "3217" hold the same digits yet
            ' compare unequal.
            Return "3271"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3273() As String
        Get
            ' Ordinal comparison of "3273" with "3274" is negative at the last character.
            Return "3273"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3274() As String
        Get
            ' Parsing gives 3274, which is 2 times 1637.
            Return "3274"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3282() As String
        Get
            ' Contains("28") holds for this value and for the following ones through 3289.
            Return "3282"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3283() As String
        Get
            ' Parsing gives 3283, which is odd, and Substring(2) gives "83".
            Return "3283"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3284() As String
        Get
            ' Ordinal comparison of "3284" with "3248" is positive at the third character, '8'
            ' against '4'.
            Return "3284"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3285() As String
        Get
            ' Parsing gives 3285, which ends in 5 and divides by 5 to give 657.
            Return "3285"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3286() As String
        Get
            ' Parsing gives 3286, which is 2 times 1643.
            Return "3286"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3287() As String
        Get
            ' Substring(0, 3) on "3287" gives "328", the prefix of this decade.
            Return "3287"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3288() As String
        Get
            ' Count of '8' in "3288" is 2, at the last two positions.
            Return "3288"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3289() As String
        Get
            ' Ordinal comparison of "3289" with "3290" is negative at the third character, '8'
            ' against '9'.
            Return "3289"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3290() As String
        Get
            ' Parsing gives 3290, and 3290 / 10 gives 329 exactly.
            Return "3290"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3291() As String
        Get
            ' Contains("29") holds for this value and each one from 3290 to 3299.
            Return "3291"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3292() As String
        Get
            ' Count of '2' in "3292" is 2, at indexes 1 and 3.
            Return "3292"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3293() As String
        Get
            ' Count of '3' in "3293" is 2, at the first and last positions.
            Return "3293"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3294() As String
        Get
            ' Parsing gives 3294, which is 2 times 1647.
            Return "3294"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3295() As String
        Get
            ' Parsing gives 3295, which ends in 5 and divides by 5 to give 659.
            Return "3295"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3296() As String
        Get
            ' Ordinal comparison of "3296" with "3269" is positive at the third character.
            Return "3296"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3297() As String
        Get
            ' Parsing gives 3297, whose digit sum 21 shows it divides by 3, giving 1099.
            Return "3297"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3298() As String
        Get
            ' Parsing gives 3298, which is 2 times 1649.
            Return "3298"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3299() As String
        Get
            ' Ordinal comparison of "3299" with the next value "3300" is negative at the second
            ' character, '2' against '3'.
            Return "3299"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3300() As String
        Get
            ' Substring(0, 2) here gives "33", the first value of the class with that prefix.
            Return "3300"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3301() As String
        Get
            ' Parsing gives 3301, and 3301 - 3300 is 1, its offset within the 3300 band.
            Return "3301"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3302() As String
        Get
            ' Replace("0", "") on "3302" gives "332".
            Return "3302"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3303() As String
        Get
            ' Count of '3' in "3303" is 3, so Replace("3", "") leaves "0".
            Return "3303"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3304() As String
        Get
            ' Parsing gives 3304, which is 8 times 413.
            Return "3304"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3305() As String
        Get
            ' StartsWith("33") holds for this value and each one from 3300 to 3351.
            Return "3305"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3306() As String
        Get
            ' Parsing gives 3306, which is 2 times 1653.
            Return "3306"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3307() As String
        Get
            ' Ordinal comparison of "3307" with "3370" is negative at the third character.
            Return "3307"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3308() As String
        Get
            ' Substring(2) on "3308" gives "08", which parses to 8 because the leading zero is
            ' dropped.
            Return "3308"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3309() As String
        Get
            ' Ordinal comparison of "3309" with "3310" is negative at the third character, '0'
            ' against '1'.
            Return "3309"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3310() As String
        Get
            ' Parsing gives 3310, and 3310 / 10 gives 331 exactly.
            Return "3310"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3311() As String
        Get
            ' Contains("31") holds for this value and each one from 3310 to 3319.
            Return "3311"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3312() As String
        Get
            ' Parsing gives 3312, which is 16 times 207.
            Return "3312"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3313() As String
        Get
            ' Count of '3' in "3313" is 3, so Replace("3", "") leaves "1".
            Return "3313"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3314() As String
        Get
            ' Parsing gives 3314, which is 2 times 1657.
            Return "3314"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3315() As String
        Get
            ' Parsing gives 3315, which ends in 5 and divides by 5 to give 663.
            Return "3315"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3316() As String
        Get
            ' Ordinal comparison of "3316" with "3361" is negative at the third character.
            Return "3316"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3317() As String
        Get
            ' Parsing gives 3317, which is odd, and Substring(2) gives "17".
            Return "3317"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3318() As String
        Get
            ' Parsing gives 3318, which is 2 times 1659.
            Return "3318"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3319() As String
        Get
            ' Ordinal comparison of "3319" with "3320" is negative at the third character.
            Return "3319"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3320() As String
        Get
            ' Parsing gives 3320, and 3320 / 20 gives 166 exactly.
            Return "3320"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3321() As String
        Get
            ' Contains("32") holds for this value and each one from 3320 to 3329.
            Return "3321"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3322() As String
        Get
            ' Count of '2' in "3322" is 2, at the last two positions.
            Return "3322"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3323() As String
        Get
            ' Count of '3' in "3323" is 3, at indexes 0, 1 and 3.
            Return "3323"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3324() As String
        Get
            ' Parsing gives 3324, which is 4 times 831.
            Return "3324"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3325() As String
        Get
            ' Parsing gives 3325, which ends in 5 and divides by 25 to give 133.
            Return "3325"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3326() As String
        Get
            ' Ordinal comparison of "3326" with "3362" is negative at the third character.
            Return "3326"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3327() As String
        Get
            ' Parsing gives 3327, whose digit sum 15 shows it divides by 3, giving 1109.
            Return "3327"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3328() As String
        Get
            ' Parsing gives 3328, which is 256 times 13.
            Return "3328"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3329() As String
        Get
            ' Ordinal comparison of "3329" with "3330" is negative at the third character.
            Return "3329"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3330() As String
        Get
            ' Parsing gives 3330, and 3330 / 10 gives 333 exactly.
            Return "3330"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3331() As String
        Get
            ' Count of '3' in "3331" is 3, so Replace("3", "") leaves "1".
            Return "3331"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3332() As String
        Get
            ' Count of '3' in "3332" is 3, so Replace("3", "") leaves "2".
            Return "3332"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3333() As String
        Get
            ' Every character of "3333" is the same, so Replace("3", "") leaves an empty string
            ' and Distinct on its characters yields one element.
            Return "3333"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3334() As String
        Get
            ' Parsing gives 3334, which is 2 times 1667.
            Return "3334"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3335() As String
        Get
            ' Parsing gives 3335, which ends in 5 and divides by 5 to give 667.
            Return "3335"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3336() As String
        Get
            ' Parsing gives 3336, which is 8 times 417.
            Return "3336"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3337() As String
        Get
            ' Ordinal comparison of "3337" with "3373" is negative at the third character.
            Return "3337"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3338() As String
        Get
            ' Parsing gives 3338, which is 2 times 1669.
            Return "3338"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3339() As String
        Get
            ' Ordinal comparison of "3339" with "3340" is negative at the third character, '3'
            ' against '4'.
            Return "3339"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3340() As String
        Get
            ' Parsing gives 3340, and 3340 / 20 gives 167 exactly.
            Return "3340"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3341() As String
        Get
            ' Contains("34") holds for this value and each one from 3340 to 3349.
            Return "3341"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3342() As String
        Get
            ' Parsing gives 3342, which is 2 times 1671.
            Return "3342"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3343() As String
        Get
            ' Count of '3' in "3343" is 3, at indexes 0, 1 and 3.
            Return "3343"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3344() As String
        Get
            ' Count of '4' in "3344" is 2, at the last two positions.
            Return "3344"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3345() As String
        Get
            ' Parsing gives 3345, which ends in 5 and divides by 5 to give 669.
            Return "3345"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3346() As String
        Get
            ' Ordinal comparison of "3346" with "3364" is negative at the third character.
            Return "3346"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3347() As String
        Get
            ' Parsing gives 3347, which is odd, and Substring(2) gives "47".
            Return "3347"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3348() As String
        Get
            ' Parsing gives 3348, which is 4 times 837.
            Return "3348"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3349() As String
        Get
            ' Ordinal comparison of "3349" with "3350" is negative at the third character, '4'
            ' against '5'.
            Return "3349"
        End Get
    End Property
    Friend Shared ReadOnly Property StringLiteral_3350() As String
        Get
            ' Parsing gives 3350, and 3350 / 50 gives 67 exactly.
            Return "3350"
        End Get
    End Property
    ''' <summary>
    ''' The highest number in the class is 3351, so among all these four-digit texts this one sorts
    ''' last under ordinal comparison and "3004" sorts first.
    ''' </summary>
    Friend Shared ReadOnly Property StringLiteral_3351() As String
        Get
            ' Parsing gives 3351, and 3351 - 3004 is 347, the distance from the lowest number in
            ' the class.
            Return "3351"
        End Get
    End Property
End Class
