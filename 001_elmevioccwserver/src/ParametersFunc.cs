/*
 * Builds a report's parameter table from a GRS XML file and answers queries and updates on it by
 * index or by name. It keeps two lists side by side. rparams holds the declared parameters with
 * their positions and expected types, taken from the valueParams and entityParams elems. cparams
 * holds the current argument values, taken from the RSQueryArg elements. Queries and setters
 * resolve a declared parameter first, then read or write its value in cparams, and every lookup
 * failure is logged and raised as an Exception.
 */
using System;
using System.Collections.Generic;
using System.Xml;
using elmevio.ccw.server.types;
using elmevio.ccw.server.ocean;

/**
OpenOffice nie pozwala na tworzenie statycznych obiektów COM. Jeśli więc chcemy tworzyć 'fabryki' obiektów COM, to należy użyć publicznej klasy statycznej, zwracającej obiekty.

Zbiór składa się z:
- grupy metod mk...() i getEmptyFunc() służących do tworzenia obiektów ParametersFunc
- grupy metod operujących na obiekcie
*/

namespace elmevio.ccw.server
{ 
    [System.Runtime.InteropServices.ComVisible(false)]
    public class ParametersFunc
    {
        //===================================================================
        private class RSParam
        {
            /// <summary>
            /// Position in rparams, given out in mkRSParams counting only accepted elems, so it
            /// always equals the array index that getParam uses.
            /// </summary>
            public readonly int		ix;
            public readonly string	name;
            /// <summary>
            /// Null when an entity's key type couldn't be found; checkType then accepts any value
            /// for this parameter.
            /// </summary>
            public readonly string	typeOrNull;
            public readonly bool	isEntity;
            
            public RSParam(int ix, string name, string typeOrNull, bool isEntity)
            {
                this.ix			= ix;
                this.name		= name;
                this.typeOrNull	= typeOrNull;
                
                this.isEntity	= isEntity;
            }
            
            /// <summary>
            /// Entity parameters always report "entity", whatever key type they hold, as does any
            /// parameter without a type; a value parameter typed "integer" reports "integer".
            /// </summary>
            public string getTypeDesc()
            {
                if(isEntity)		return "entity";
                if(typeOrNull==null)return "entity";
                
                return typeOrNull;
            }
        }
        
        /** W pewnej grupie raportów zmieniły się ścież do w/w tagów */
        private static readonly string ENTITY_PARAMS_PATH			="/ElmevioGrs/rpt/entityParams";
        private static readonly string VALUE_PARAMS_PATH			="/ElmevioGrs/rpt/valueParams";
        private static readonly string ENTITIES_SQL_MAPPING_PATH	="/ElmevioGrs/oddlSchema/mapping/sql/entities/elem";
        
        private static readonly string RSQUERYARGS_PATH				="/ElmevioGrs/RSQueryArg";
        
        /// <summary>
        /// Missing entityParams or valueParams yield an empty table, while a missing SQL mapping
        /// only leaves entity parameters untyped.
        /// </summary>
        public static ParametersFunc mkFunc(string file)
        {
            XmlDocument grs = GRSHelper.tryReadGrs(file);
            
            if(grs == null)
            {
                return getEmptyFunc();
            }
            
            // UWAGA: z jakichś powodów SelectSingleNode oprócz nazwy tagu chce znać jego nadrzędne.
            XmlNode eparams = tryGetEntityParams(grs);
            XmlNode vparams = tryGetValueParams(grs);
            XmlNodeList mappingsOrNull = tryGetEntitiesSQLMapping(grs);
            
            XmlNodeList rsargs = tryGetRSQueryArgs(grs);
            
            if(eparams==null || vparams==null || rsargs==null)
            {
                return getEmptyFunc();
            }
            
            // tu stwórz obiekt klasy ParametersFunc
            
            CCWParams		ccwParams	= mkCCWParams(rsargs);
            // Arguments and declared parameters are built independently, so an argument with no
            // matching declaration still sits in cparams but can't be read or set through the
            // by-name or by-index methods, which look the name up in rparams first.
            RSParam[]		rsParams	= mkRSParams(eparams, vparams, mappingsOrNull);
            return new ParametersFunc(rsParams, ccwParams);
        }
        
        public static ParametersFunc getEmptyFunc()
        {
            // On this instance every index is out of range, every name lookup throws and the
            // parameter count is 0.
            return new ParametersFunc(new RSParam[]{}, CCWParams.EMPTY);
        }
        
        private static XmlNode tryGetEntityParams(XmlDocument grs)
        {
            return grs.SelectSingleNode(ENTITY_PARAMS_PATH);
        }
        
        private static XmlNode tryGetValueParams(XmlDocument grs)
        {
            return grs.SelectSingleNode(VALUE_PARAMS_PATH);
        }
        
        private static XmlNodeList tryGetEntitiesSQLMapping(XmlDocument grs)
        {
            return grs.SelectNodes(ENTITIES_SQL_MAPPING_PATH);
        }
        
        private static XmlNodeList tryGetRSQueryArgs(XmlDocument grs)
        {
            return grs.SelectNodes(RSQUERYARGS_PATH);
        }
        
        /// <summary>
        /// Builds a one-parameter table at index 0, typed "integer", with the given name and
        /// starting value "0"; mkInitList below differs only in its "string" type.
        /// </summary>
        public static ParametersFunc mkInitForm(string name)
        {
            RSParam rparam = new RSParam(0, name, "integer", false);
            CCWParam cparam = CCWParam.create(name, "0", null);
            
            return new ParametersFunc(
                    new RSParam[] {rparam}, 
                    CCWParams.EMPTY.add(cparam)
                );
        }
        
        public static ParametersFunc mkInitList(string name)
        {
            RSParam rparam = new RSParam(0, name, "string", false);
            CCWParam cparam = CCWParam.create(name, "0", null);
            
            return new ParametersFunc(
                    new RSParam[] {rparam}, 
                    CCWParams.EMPTY.add(cparam)
                );
        }
        
        /// <summary>
        /// Fixed after construction; it alone decides the parameter count, the indexes and the
        /// types.
        /// </summary>
        private readonly RSParam[] rparams;
        /// <summary>
        /// Reassigned whenever a value is set, because add and put return the collection that must
        /// be kept.
        /// </summary>
        private CCWParams cparams;
        
        private ParametersFunc(RSParam[] rparams, CCWParams cparams)
        {
            this.rparams=rparams;
            this.cparams=cparams;
        }
        
        //===================================================================
        // QUERY
        // czyli metody pytające o parametry
        
        public string GetParameterNameByIndex(long _ndx)
        {
            return getParam(_ndx).name;
        }
        
        public int GetParameterIndexByName(string _name)
        {
            // Returns the first declared parameter with this exact, case-sensitive name; an
            // unknown name throws.
            return findParam(_name).ix;
        }
        
        public string GetParameterTypeByIndex(long _ndx)
        {
            return getParam(_ndx).getTypeDesc();
        }
        
        public string GetParameterTypeByName(string _name)
        {
            return findParam(_name).getTypeDesc();
        }
        
        public string GetParameterValueByIndex(long _ndx)
        {
            // Both value getters resolve a declared name and then read its current value from
            // cparams, which throws if no argument of that name is stored yet.
            return getParamValue(getParam(_ndx).name);
        }
        
        public string GetParameterValueByName(string _name)
        {
            return getParamValue(findParam(_name).name);
        }
        
        //===================================================================
        // COMMAND
        // czyli metody wykonujące akcje
        
        public void SetParameterValueByIndex(long _ndx, string _value)
        {
            RSParam param = getParam(_ndx);
            
            // The type check runs before the write, so a rejected value leaves cparams unchanged.
            checkType(param, _value);
            setParamValue(param.name, _value);
        }
        
        public void SetParameterValueByName(string _name, string _value)
        {
            RSParam param = findParam(_name);
            
            checkType(param, _value);
            setParamValue(_name, _value);
        }
        
        //===================================================================
        // PROPERTY
        // Czyli komendy ustawiania właściwości
        
        public int GetParametersCount()
        {
            // Counts declared parameters, not stored argument values.
            return rparams.Length;
        }
        
        public CCWParams GetParameters()
        {
            // Returns the collection held now; a later setter assigns a new collection to the
            // field.
            return cparams;
        }
        
        private string getParamValue(string name)
        {
            // Uses the first stored argument with this name; for a multi-valued argument only its
            // first value is returned, so values "A" and "B" give "A".
            for(int i=0; i<cparams.size(); i++)
            {
                CCWParam cparam = cparams.get(i);
                if(cparam.getName().Equals(name))
                {
                    CCWValues values = cparams.get(i).tryGetValues();
                    if(values != null)		return values.get(0);
                    
                    return cparams.get(i).getValue();
                }
            }
            
            throw err("Raport nie posiada podanego argumentu: "+name);
        }
        
        private void setParamValue(string name, string value)
        {
            for(int i=0; i<cparams.size(); i++)
            {
                CCWParam cparam = cparams.get(i);
                
                if(cparam.getName().Equals(name))
                {
                    CCWValues values=cparams.get(i).tryGetValues();
                    // A multi-valued argument becomes a one-element list holding the new value, so
                    // "A","B" set to "C" leaves just "C"; a single-valued one gets its value
                    // replaced, and either result is stored back at position i.
                    if(values != null)
                    {
                        values = CCWValues.EMPTY.add(value);
                        cparam = cparam.setValues(values);
                    }
                    else
                    {
                        cparam = cparam.setValue(value);
                    }
                    cparams = cparams.put(i, cparam);
                    
                    return;
                }
            }
            
            // A declared parameter with no stored argument yet gets a new single-valued argument
            // appended to the end.
            for(int i=0; i<rparams.Length; i++)
            {
                if(rparams[i].name.Equals(name))
                {
                    cparams = cparams.add(CCWParam.create(name, value, null));
                    return;
                }
            }
            
            throw err("Raport nie posiada podanego argumentu: "+name);
        }
        
        private RSParam getParam(long ix)
        {
            // Accepts 0 to Length-1; with three parameters, index 3 or -1 throws.
            if(ix < 0 || ix >= rparams.Length)
            {
                throw err("Podano niewłaściwy index parametru: "+ix);
            }
            
            return rparams[ix];
        }
        
        private RSParam findParam(string name)
        {
            for(int i=0; i<rparams.Length; i++)
            {
                if(rparams[i].name.Equals(name))
                {
                    return rparams[i];
                }
            }
            
            throw err("Podano nieistniejącą nazwę parametru: "+name);
        }
        
        private static void checkType(RSParam param, string value)
        {
            string expected = param.typeOrNull;
            if(expected == null)return;
            
            if(! CCWQueryArgHelper.isTypeCorrect(value, expected))
            {
                // err throws, so a type mismatch aborts the set.
                err("Podana wartość '"+value+"' nie jest oczekiwanego typu: "+param.getTypeDesc());
            }
        }
        
        /// <summary>
        /// Logs the message through Err.info and then always throws, so in callers written as throw
        /// err(...) the outer throw is never reached and only satisfies the compiler's flow check.
        /// </summary>
        private static Exception err(string desc)
        {
            Err.info(desc);
            throw new Exception(desc);
        }
        
        private static CCWParams mkCCWParams(XmlNodeList args)
        {
            // Each RSQueryArg with a name attribute becomes one argument; unnamed ones are
            // skipped.
            CCWParams ps=CCWParams.EMPTY;
            
            foreach(XmlNode arg in args)
            {
                string name=tryGetAttributeValue(arg, "name");
                if(name == null)continue;
                
                XmlNodeList datavalues=arg.SelectNodes("DataValue");
                // An argument with no DataValue is only logged and not added, so reading its value
                // later throws.
                if(datavalues.Count == 0)
                {
                    Err.info("Argument "+name+" nie posiada wartości");
                }
                else if(datavalues.Count == 1)
                {
                    ps=ps.add(CCWParam.create(name, datavalues[0].InnerText, null));
                }
                else
                {
                    //zarejestruj error a potem to co zrobiłeś
                    Err.info("Argument "+name+" posiada więcej niż jedną wartość");
                    
                    CCWValues values=CCWValues.EMPTY;
                    foreach(XmlNode dv in datavalues)
                    {
                        values=values.add(dv.InnerText);
                    }
                    
                    // Several DataValues are kept as a list, with the scalar value left as the
                    // empty string; getParamValue then returns the first of them.
                    ps=ps.add(CCWParam.create(name, "", values));
                }
            }
            
            return ps;
        }
        
        private static string tryGetAttributeValue(XmlNode node, string attrName)
        {
            XmlNode keyAttr=node.Attributes.GetNamedItem(attrName);
            // Null when the attribute is absent; callers skip the node in that case.
            return keyAttr==null ? null : keyAttr.Value;
        }
        
        private static RSParam[] mkRSParams(XmlNode eparams, XmlNode vparams, XmlNodeList mappingsOrNull)
        {
            // Value parameters are numbered first and entity parameters after them: with two
            // usable value elems and one entity elem the indexes are 0, 1 and 2, the entity at 2.
            // Skipped elems take no index.
            XmlNodeList ecols=eparams.SelectNodes("elem");
            XmlNodeList vcols=vparams.SelectNodes("elem");
            
            int count = ecols.Count + vcols.Count;
            int ncnt = 0;
            // Sized for every elem; the array is trimmed to the filled slots before returning.
            RSParam[] _params = new RSParam[count];
            
            foreach(XmlNode v in vcols)
            {
                string key=tryGetAttributeValue(v, "key");
                // A value elem needs a key and a first child whose name gives its type.
                if (key == null || ! v.HasChildNodes)continue;
                
                string typeDesc = tryGetSimpleType(v.FirstChild.Name);
                
                _params[ncnt] = new RSParam(ncnt, key, typeDesc, false);
                ncnt ++;
            }
            
            foreach(XmlNode e in ecols)
            {
                string key=tryGetAttributeValue(e, "key");
                XmlNode refOrNull=e.SelectSingleNode("ref");
                
                if(key == null || refOrNull == null)continue;
                
                string entity = tryGetAttributeValue(refOrNull, "entityName");
                
                string keyType = tryGetEntityKeyType(entity, mappingsOrNull);
                _params[ncnt] = new RSParam(ncnt, key, keyType, true);
                ncnt ++;
            }
            
            Array.Resize(ref _params, ncnt);
            return _params;
        }
        
        private static string tryGetSimpleType(string complexType)
        {
            // Strips "List" from list type names, so "integerList" becomes "integer"; other names
            // pass through unchanged.
            if(complexType.EndsWith("List"))
            {
                return complexType.Replace("List", "");
            }
            
            return complexType;
        }
        
        private static string tryGetEntityKeyType(string entity, XmlNodeList mappingsOrNull)
        {
            if(mappingsOrNull != null)
            {
                
                // Walks the SQL entity mappings in document order. A mapping without PKColumn is
                // logged and skipped. The first mapping with a PKColumn decides the result from
                // the name of its first PKColumn's erType child. A PKColumn lacking erType ends
                // the search with null, and extra PKColumns are only logged.
                foreach(XmlNode mapping in mappingsOrNull)
                {
                    XmlNodeList pkCols = mapping.SelectNodes("PKColumn");
                    if (pkCols.Count == 0)
                    {
                        Err.info("Encja "+entity+" nie posiada klucza");
                    }
                    else if (pkCols.Count >= 1)
                    {
                        XmlNode erType = pkCols[0].SelectSingleNode("erType");
                        if(erType == null)
                        {
                            Err.info("Encja "+entity+" nie posiada klucza");
                            break;
                        }
                        
                        if (pkCols.Count > 1)
                        {
                            Err.info("Encja "+entity+" posiada więcej niż jeden klucz");
                        }
                        return tryGetSimpleType(erType.FirstChild.Name);
                    }
                }
            }
            
            // Also reached when the mapping list is null, leaving the parameter untyped.
            return null;
        }
    }
}
