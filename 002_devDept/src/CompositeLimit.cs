/*
 * Holds names of other limits in the same license in _computerNames and acts on them, looking each
 * name up through GetSecureLicense().GetLimits() for Description, signing and validation. Its
 * quantity and flag settings raise change notifications only on a real change and round-trip
 * through XML attributes, with defaults omitted. Each named limit that is IOwnerAssignable is
 * assigned an owner with the quantity, in ValidateRequired when the flag is set or after a valid
 * Resolve when it is not. RemapLimits rewrites the names after duplication.
 */
using System;

sealed class CompositeLimit : DeployLX.Licensing.v5.Limit
{
    readonly DeployLX.Licensing.v5.StringCollection _computerNames;

    bool _requestsOfflineFiles;
    /// <summary>
    /// -1 means no quantity: it is not written to XML, a missing attribute reads back as -1, and it
    /// still goes to AssignOwner unchanged.
    /// </summary>
    int _requestQuantity       = -1;

    public CompositeLimit()
    {
        _computerNames = new DeployLX.Licensing.v5.StringCollection();
        // Registering the handler makes changes reported by the name collection surface as a
        // change on this limit.
        _computerNames.AddChangeHandler(new ChangeHandler(OnComputerNameAdded));
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override
    string DisplayName()
    {
        return ResourceHelper.Format(StringLookup.Get(1484094518), new object[0]);
    }

    public DeployLX.Licensing.v5.StringCollection GetMemberNames()
    {
        return _computerNames;
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override
    string XmlRootName()
    {
        return StringLookup.Get(1484086214);
    }

    [System.Runtime.CompilerServices.SpecialName]
    public override
    string Description()
    {
        // Exactly one name that resolves yields text built from that limit's XML root. Otherwise
        // the count format is used, so three names give 3 and one unresolved name gives 1.
        if ( _computerNames.Count == 1)
        {
            DeployLX.Licensing.v5.Limit profile_limit = GetSecureLicense().GetLimits().GetLimit( _computerNames[0] );

            if ( profile_limit != null )
            {
                return String.Format(StringLookup.Get(1484094676), profile_limit.XmlRootName());
            }
        }

        return String.Format(StringLookup.Get(1484094660), _computerNames.Count);
    }

    public int GetInstanceLimit()
    {
        return _requestQuantity;
    }

    public void SetInstanceLimit(int new_value)
    {
        // CheckReadOnly runs before the equality test, so it is consulted even when the value
        // would not change.
        CheckReadOnly();

        if (_requestQuantity == new_value)
        {
            return;
        }

        _requestQuantity = new_value;
        NotifyChange(StringLookup.Get(1484086891));
    }

    public bool GetRequireAll()
    {
        return _requestsOfflineFiles;
    }

    public void SetRequireAll(bool new_value)
    {
        CheckReadOnly();

        if (_requestsOfflineFiles == new_value)
        {
            return;
        }

        _requestsOfflineFiles = new_value;
        NotifyChange(StringLookup.Get(1484094711));
    }

    void OnComputerNameAdded(Object sender, ChangeEventArgs e)
    {
        NotifyChange(sender, StringLookup.Get(1484094700), e);
    }

    // Serialization
    //

    protected override
    bool WriteXmlContent(System.Xml.XmlWriter xml, XmlSerializationContext method)
    {
        // Only signing checks the permission and requires every name to resolve, stopping at the
        // first missing one; other writes emit the names unchecked.
        if ( method == XmlSerializationContext.Signing )
        {
            CheckPermission(DeployLX.Licensing.v5.SecureLicense.SigningPermission);

            foreach (string name in _computerNames)
            {
                if (GetSecureLicense().GetLimits().GetLimit(name) == null)
                {
                    throw new ReadOnlyCollectionException(StringLookup.Get(1484094621), new object[] { name });
                }
            }
        }

        if ( _requestQuantity >= 0 )
        {
            xml.WriteAttributeString(StringLookup.Get(1484086815), _requestQuantity.ToString() );
        }

        // The flag is written only when true, as a fixed marker value; reading treats any other
        // value or absence as false.
        if ( _requestsOfflineFiles )
        {
            xml.WriteAttributeString(StringLookup.Get(1484094648), StringLookup.Get(1484063499));
        }

        _computerNames.Write(xml, StringLookup.Get(1484094700), StringLookup.Get(1484084907), StringLookup.Get(1484086815) );
        return true;
    }

    protected override
    bool ReadXmlContent(System.Xml.XmlReader xml)
    {
        // Clearing first makes a read replace the names rather than add to them.
        _computerNames.Clear();

        string request_quantity = xml.GetAttribute(StringLookup.Get(1484086815));

        _requestQuantity = request_quantity == null ? -1 : DiagnosticsFormatter.ParseInt(request_quantity);
        _requestsOfflineFiles = xml.GetAttribute(StringLookup.Get(1484094648)) == StringLookup.Get(1484063499);

        if ( xml.IsEmptyElement )
        {
            xml.Read();
        }
        else
        {
            xml.Read();

            // After a child element the loop returns to the top without moving the reader, so the
            // child readers advance past each element; the first node that is not a start element
            // is read past and ends the loop.
            while ( !xml.EOF)
            {
                if ( xml.IsStartElement())
                {        
                    string element = xml.Name;

                    if (element == StringLookup.Get(1484094700))
                    {
                        _computerNames.Read(xml, StringLookup.Get(1484094700), StringLookup.Get(1484084907), StringLookup.Get(1484086815), false );
                    }
                    else if (element == StringLookup.Get(1484066684))
                    {
                        // A failed dependents read aborts the whole read with false.
                        if ( !ReadDependents(xml ) )
                        {
                            return false;
                        }
                    }

                    continue;
                }

                xml.Read();
                break;
            }
        }

        return true;
    }

    protected internal override
    void ResetState()
    {
        base.ResetState();
        _computerNames.ResetState();
    }

    public override
    DeployLX.Licensing.v5.ValidationResult ValidateRequired(HostInfo context)
    {
        // Owners are assigned here, ahead of the base check, only when the flag is set.
        if (_requestsOfflineFiles)
        {
            ValidateRequestFiles(context);
        }

        return base.ValidateRequired(context);
    }

    public override
    DeployLX.Licensing.v5.ValidationResult Resolve(HostInfo context)
    {
        var result = base.Resolve(context);

        // A non-Valid base result returns at once. When valid and the flag is clear, owners are
        // assigned and Valid is returned, with missing names reported through context.Raise
        // instead.
        if ( result != DeployLX.Licensing.v5.ValidationResult.Valid )
        {
            return result;
        }
                
        if (!_requestsOfflineFiles)
        {
            ValidateRequestFiles(context);
        }

        return DeployLX.Licensing.v5.ValidationResult.Valid;
    }

    void ValidateRequestFiles(HostInfo context)
    {
        foreach (string name in _computerNames)
        {
            IOwnerAssignable limit = GetSecureLicense().GetLimits().GetLimit(name) as IOwnerAssignable;

            // A name that is missing, or whose limit is not IOwnerAssignable, is reported and
            // skipped, so the remaining names are still processed.
            if (limit == null)
            {
                context.Raise(StringLookup.Get(1484095313), this, new object[] { name });
                continue;
            }

            limit.AssignOwner(context, _requestQuantity);
        }
    }

    // Duplication
    //

    protected override
    void RemapLimits(System.Collections.Generic.IDictionary<DeployLX.Licensing.v5.Limit, DeployLX.Licensing.v5.Limit> copies)
    {
        // Finds this limit's counterpart in copies, then rebuilds the names. Each of the
        // counterpart's names is replaced by the name of every key whose mapped value bears it, so
        // unmatched names drop out and several matches add several entries.
        var profile = (CompositeLimit)copies[this];

        _computerNames.Clear();

        foreach (string name in profile._computerNames)
        {
            foreach ( var entry in copies )
            {
                if ( entry.Value.GetName() == name)
                {
                    _computerNames.AddItem(entry.Key.GetName());
                }
            }
        }
    }
}
