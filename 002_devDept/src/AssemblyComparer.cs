/// <summary>
/// Orders Assembly objects for sorting: nulls first, then by simple name, by version, by whether a
/// key pair is present (absent first) and finally by code base, with null code bases first.
/// </summary>
internal sealed class AssemblyComparer : System.Collections.IComparer
{
    public int Compare(object x, object y)
    {
        if (x == null)
        {
            if (y != null)
                return -1;

            return 0;
        }

        if (y == null)
            return 1;

        // The same instance compares equal without reading its name.
        if (x == y)
            return 0;


        // Arguments are taken with as, so a non-Assembly argument makes the GetName call throw.
        System.Reflection.Assembly first = x as System.Reflection.Assembly;
        System.Reflection.Assembly second = y as System.Reflection.Assembly;

        System.Reflection.AssemblyName firstName = first.GetName();
        System.Reflection.AssemblyName secondName;
        int result;

        secondName = second.GetName();

        result = firstName.Name.CompareTo(secondName.Name);

        if (result != 0)
            return result;

        result = firstName.Version.CompareTo(secondName.Version);

        if (result != 0)
            return result;

        // Key pairs are compared only by presence, never by content.
        if (firstName.KeyPair == null && secondName.KeyPair != null)
            return -1;

        if (firstName.KeyPair != null && secondName.KeyPair == null)
            return 1;

        string code_base1 = firstName.CodeBase;
        string code_base2 = secondName.CodeBase;

        if (code_base1 == null)
        {
            if (code_base2 != null)
                return -1;

            return 0;
        }

        if (code_base2 == null)
            return 1;

        return code_base1.CompareTo(code_base2);
    }
}
