/*
 * Builds a SettingsData object from a configuration section for the .NET configuration system
 * through IConfigurationSectionHandler. When the parent is a SettingsData, that same object is
 * reused, so values set by outer configuration are kept and overwritten only where this section
 * sets them. Section attributes fill an integer, a boolean and a string field; the proxy element
 * builds bfh, and the other known element adds entries to bfi, either from a direct pair or from
 * registry values. Any unknown attribute or element raises ConfigurationErrorsException, so one
 * misspelling fails the whole section.
 */
using System;
using System.Configuration;
using System.Xml;



internal sealed class SettingsSectionHandler : IConfigurationSectionHandler
{
    public object Create( object parent, object configContext, XmlNode section )
    {
        SettingsData configSettings = ( parent is SettingsData ? parent as SettingsData : new SettingsData() );
        // A null section returns the inherited or new default settings unchanged.
        if( section == null )
            return configSettings;

        // Process attributes.
        string attrName;
        foreach( XmlAttribute attr in section.Attributes )
        {
            attrName = attr.LocalName;
            if( attrName == StringLookup.fiz(1484086787) )
            {
                try {
                    // XmlConvert parses independently of culture; a FormatException is wrapped so
                    // the error names the value, the attribute and the section node.
                    configSettings.bfj = XmlConvert.ToInt32( attr.Value.Trim() );
                } catch( FormatException exc ) {
                    throw new ConfigurationErrorsException(
                        ResourceHelper.gdk(StringLookup.fiz(1484086989),
                        attr.Value, StringLookup.fiz(1484086787), StringLookup.fiz(1484087023)), exc, section );
                }
            }
            else if( attrName == StringLookup.fiz(1484086820) )
            {
                try {
                    // XmlConvert.ToBoolean accepts the XML Schema forms true, false, 1 and 0 once
                    // surrounding whitespace is trimmed.
                    configSettings.bfg = XmlConvert.ToBoolean( attr.Value.Trim() );
                } catch( FormatException exc ) {
                    throw new ConfigurationErrorsException(
                        ResourceHelper.gdk(StringLookup.fiz(1484086989),
                        attr.Value, StringLookup.fiz(1484086820), StringLookup.fiz(1484087023)), exc, section );
                }
            }
            else if( attrName == StringLookup.fiz(1484086992) )
            {
                // This value is stored as given, without trimming.
                configSettings.bfk = attr.Value;
            }
            else
            {
                throw new ConfigurationErrorsException(
                    ResourceHelper.gdk(StringLookup.fiz(1484086937),
                    attr.LocalName, StringLookup.fiz(1484077252)), section );
            }
        }

        foreach( XmlNode childNode in section.ChildNodes )
        {
            // Only element nodes are handled; comments, whitespace and text between elements are
            // ignored.
            if( childNode.NodeType == XmlNodeType.Element )
            {
                // This test uses Name, which includes any prefix, while the next one uses
                // LocalName.
                if( childNode.Name == StringLookup.fiz(1484086951) )
                {// Process proxy element.
                    string address = null, domainName = null;
                    string userName = null, password = null;

                    foreach( XmlAttribute attr in childNode.Attributes )
                    {
                        attrName = attr.LocalName;
                        if( attrName == StringLookup.fiz(1484086955) )
                        {
                            if( attr.Value == null )
                                continue;
                            address = attr.Value.Trim();
                        }
                        else if( attrName == StringLookup.fiz(1484085592) )
                        {
                            if( attr.Value == null )
                                continue;
                            userName = attr.Value.Trim();
                        }
                        else if( attrName == StringLookup.fiz(1484085577) )
                        {
                            if( attr.Value == null )
                                continue;
                            password = attr.Value.Trim();
                        }
                        else if( attrName == StringLookup.fiz(1484065946) )
                        {
                            if( attr.Value == null )
                                continue;
                            domainName = attr.Value.Trim();
                        }
                        else
                        {
                            throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484086937), attr.LocalName, StringLookup.fiz(1484086951)), section );
                        }
                    }

                    // With an address but no password attribute, dxo is given the address and
                    // writes back both the address and a password.
                    if( password == null && address != null )
                        DiagnosticsFormatter.dxo( address, out address, out password );

                    // bfh is replaced outright, so when several of these elements appear only the
                    // last one counts.
                    configSettings.bfh = DiagnosticsFormatter.dxo( domainName, address, userName, password );
                }
                else if( childNode.LocalName == StringLookup.fiz(1484074186) )
                {// Process bypasslist element.
                    string address = null, reg = null, addressKey = null;
                    foreach( XmlAttribute attr in childNode.Attributes )
                    {
                        attrName = attr.LocalName;
                        if( attrName == StringLookup.fiz(1484085628) )
                        {
                            address = attr.Value.Trim();
                        }
                        else if( attrName == StringLookup.fiz(1484086815) )
                        {
                            // The two attributes exclude each other, and whichever of them comes
                            // second throws, naming both.
                            if( reg != null )
                                throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484085535),
                                    attr.LocalName, StringLookup.fiz(1484085614), StringLookup.fiz(1484074186) ), section );
                            addressKey = attr.Value;
                        }
                        else if( attrName == StringLookup.fiz(1484085614) )
                        {
                            if( addressKey != null )
                                throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484085535), attr.LocalName, StringLookup.fiz(1484086815), StringLookup.fiz(1484074186)), section );
                            reg = attr.Value;
                        }
                        else
                        {
                            throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484086937), attr.LocalName, StringLookup.fiz(1484067288)), section );
                        }
                    }

                    // Either the address or the reg attribute is required, and an address without
                    // reg also needs the key attribute.
                    if( address == null && reg == null )
                        throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484085561), StringLookup.fiz(1484085628), StringLookup.fiz(1484074186)), childNode );

                    if( address != null && addressKey == null && reg == null )
                        throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484085561), StringLookup.fiz(1484086815), StringLookup.fiz(1484074186)), childNode );

                    try
                    {
                        if( reg != null )
                        {
                            // With reg set, each value name under that key is a candidate. When an
                            // address is given, it must match the start of the name ignoring case,
                            // so an address of abc accepts ABCdef but not ab.
                            using( eg permission = new eg() )
                            {
                                using( Microsoft.Win32.RegistryKey subKey = DiagnosticsFormatter.dxo( reg, false ) )
                                {
                                    // A key that cannot be opened adds nothing and raises no
                                    // error.
                                    if( subKey != null )
                                    {
                                        foreach( string subKeyName in subKey.GetValueNames() )
                                        {
                                            if( ( address == null ) || ( string.Compare( subKeyName, 0, address, 0, address.Length, true ) == 0 ) )
                                            {
                                                string regAddress = subKey.GetValue( subKeyName ) as string;
                                                if( regAddress != null )
                                                {
                                                    // A colon in the value name cuts the stored key to
                                                    // the part before it, so name:1 is stored as name.
                                                    int index = subKeyName.IndexOf( ':' );
                                                    if( index == -1 )
                                                        configSettings.bfi.Add( subKeyName, regAddress );
                                                    else
                                                        configSettings.bfi.Add( subKeyName.Substring( 0, index ), regAddress );
                                                }
                                            }
                                        }
                                    }
                                }
                            }
                        }
                        else
                        {
                            // A value starting with the looked-up prefix is taken as a registry
                            // key path; the key's default value, read through GetValue(null),
                            // becomes the entry, and a missing key or non-string value adds
                            // nothing.
                            if( addressKey.StartsWith( StringLookup.fiz(1484085703) ) )
                            {
                                using( eg permission = new eg() )
                                {
                                    using( var key = DiagnosticsFormatter.dxo( addressKey, false ) )
                                    {
                                        if( key != null )
                                            addressKey = key.GetValue( null ) as string;
                                        else
                                            addressKey = null;
                                    }
                                }
                                if( addressKey != null )
                                    configSettings.bfi.Add( address, addressKey );
                            }
                            else
                                configSettings.bfi.Add( address, addressKey );
                        }
                    }
                    catch( ConfigurationException )
                    {
                        // ConfigurationException and its subtypes, including those thrown above,
                        // pass through unchanged; any other failure, such as a registry access
                        // error, is wrapped with the section.
                        throw;
                    }
                    catch( Exception exc )
                    {
                        throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484085751)), exc, section );
                    }
                }
                else
                {
                    // An unrecognised child element fails the section and names the offending
                    // node.
                    throw new ConfigurationErrorsException( ResourceHelper.gdk(StringLookup.fiz(1484085655),
                        childNode.Name ), childNode );
                }
            }
        }

        return configSettings;
    }
}
