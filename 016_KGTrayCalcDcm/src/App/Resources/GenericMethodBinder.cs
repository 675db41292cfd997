/*
 * A reflection binder that chooses a method, field or property by exact type equality instead of
 * by conversion. If it is built with type arguments, it accepts only generic method definitions,
 * closes them with MakeGenericMethod and checks the closed signature. Without type arguments, it
 * accepts only non-generic methods. SelectMethod compares parameters against declared types and
 * can also require a given return type, while BindToMethod compares them against the runtime types
 * of the actual arguments. In each case the first candidate that passes every check wins, and null
 * means none did.
 */
using System;
using System.Reflection;

namespace App.Resources
{

    sealed class GenericMethodBinder : Binder
    {
        Type _returnType = null;

        Type[] _typeArguments = null;

        /// <summary>
        /// True only when the three-argument constructor got a non-empty array, and it decides
        /// whether generic definitions or non-generic methods are candidates.
        /// </summary>
        bool _genericType;

        public GenericMethodBinder()
            : base()
        {
        }

        public GenericMethodBinder(Type returnType)
            : this()
        {
            _returnType = returnType;
        }

        public GenericMethodBinder(Type returnType, Type[] typeArguments)
            : this(returnType)
        {
            _typeArguments = typeArguments;
            _genericType = _typeArguments != null && _typeArguments.Length > 0;
        }

        public override MethodBase SelectMethod(BindingFlags bindingAttr, MethodBase[] match, Type[] types, ParameterModifier[] modifiers)
        {
            foreach (MethodBase candidate in match)
            {
                MethodBase method = candidate;

                // Is generic type only
                if (_genericType != method.IsGenericMethodDefinition) continue;

                if (_genericType)
                {
                    Type[] metaArguments = method.GetGenericArguments();

                    // With two type arguments, a method with one type parameter is rejected here
                    // before any attempt to close it.
                    if (metaArguments.Length != _typeArguments.Length) continue;
                }

                MethodInfo info = method as MethodInfo;

                if (info != null)
                {
                    if (_genericType)
                    {
                        try
                        {
                            // A type argument that breaks a constraint makes MakeGenericMethod
                            // throw, and that candidate is skipped. Both variables are reassigned
                            // so the later checks see the closed signature: T Get<T>(string)
                            // closed with int becomes int Get(string).
                            method = info = info.MakeGenericMethod(_typeArguments);
                        }
                        catch (Exception)
                        {
                            continue;
                        }
                    }

                    if (_returnType != null)
                    {
                        // The match is exact, so a method returning a derived type or object is
                        // rejected.
                        if (!info.ReturnType.Equals(_returnType)) continue;
                    }
                }

                ParameterInfo[] parameterTypes = method.GetParameters();

                if (!CheckArgument(parameterTypes, types)) continue;

                return method;
            }

            return null;
        }

        public override FieldInfo BindToField(BindingFlags bindingAttr, FieldInfo[] match, object value, System.Globalization.CultureInfo culture)
        {
            for (int i = 0; i < match.Length; i++)
            {
                FieldInfo info = match[i];

                // Only a field whose declared type is exactly the value's runtime type matches, so
                // a string value does not bind to an object field.
                if (info.FieldType.Equals(value.GetType())) return info;
            }
            return null;
        }

        public override MethodBase BindToMethod(BindingFlags bindingAttr,
                                                MethodBase[] match,
                                                ref object[] args,
                                                ParameterModifier[] modifiers,
                                                System.Globalization.CultureInfo culture,
                                                String[] names,
                                                out object state)
        {
            foreach (MethodBase candidate in match)
            {
                MethodBase method = candidate;
                ParameterInfo[] parameters = method.GetParameters();

                // There is no arity check here, so a type-argument count mismatch ends in the
                // catch below.
                if (_genericType != method.IsGenericMethodDefinition) continue;

                if (_genericType)
                {
                    try
                    {
                        method = ((MethodInfo)method).MakeGenericMethod(_typeArguments);
                    }
                    catch (Exception)
                    {
                        continue;
                    }
                    // Parameters are read again because the open definition still lists T where
                    // the closed method has the concrete type.
                    parameters = method.GetParameters();
                }

                // Compare parameters
                if (!CheckArgument(parameters, args)) continue;

                // Match found
                state = null;
                // No state is needed because ReorderArgumentArray does nothing.
                return method;
            }

            state = null;
            return null;
        }

        public override object ChangeType(object value, Type type, System.Globalization.CultureInfo culture)
        {
            try
            {
                // Only InvalidCastException becomes null, while FormatException or
                // OverflowException from Convert still propagate.
                return Convert.ChangeType(value, type);
            }
            catch (InvalidCastException)
            {
                return null;
            }
        }

        public override PropertyInfo SelectProperty(BindingFlags bindingAttr,
                                                    PropertyInfo[] match,
                                                    Type returnType,
                                                    Type[] indexes,
                                                    ParameterModifier[] modifiers)
        {
            foreach (PropertyInfo property in match)
            {
                // The property type must equal the requested type exactly, not be assignable to
                // it.
                if (!property.PropertyType.Equals(returnType)) continue;

                if (!CheckArgument(property.GetIndexParameters(), indexes)) continue;

                // Match found
                return property;
            }
            return null;
        }

        public override void ReorderArgumentArray(ref object[] args, object state)
        {
            /* No need to reorder arguments */
        }

        private static bool CheckArgument(ParameterInfo[] parameterTypes, Type[] types)
        {
            // The counts must agree, so two empty arrays match, which covers parameterless methods
            // and non-indexed properties.
            if (parameterTypes.Length != types.Length) return false;

            bool match = true;

            for (int i = 0; i < parameterTypes.Length; i++)
            {
                if (!parameterTypes[i].ParameterType.Equals(types[i]))
                {
                    match = false;
                    break;
                }
            }

            return match;
        }

        private bool CheckArgument(ParameterInfo[] parameterTypes, object[] args)
        {
            if (parameterTypes.Length != args.Length)
                return false;

            bool match = true;

            for (int i = 0; i < parameterTypes.Length; i++)
            {
                // The runtime type of each argument is compared, so passing a derived instance to
                // a base-typed parameter fails the match.
                if (!parameterTypes[i].ParameterType.Equals(args[i].GetType()))
                {
                    match = false;
                    break;
                }
            }

            return match;
        }
    }
}
