// Part of the gateway stand-ins (see Gateway.cs): the program's own code that the answers use, so
// that both sides agree by construction: the packet values of Support.AppStrings, the command numbers
// of GenDef, CTU_Encrypt and the status field numbers (Ixneria_Status_Fields_Identifiers for
// luminaires, PID.Extender_* for extenders). They are looked up by name in the program's assembly
// (DradeTor, loaded in the same process or found beside it) when first needed, so this library
// builds without the program and finds each part at run time. Types are
// looked for in the program's assembly first, then in the other assemblies loaded in the process.
using System;
using System.Globalization;
using System.Linq;
using System.Reflection;

namespace GatewaySim
{
    internal static class ProgramCode
    {
        private const string ProgramAssembly = "DradeTor";
        private static Assembly _app;

        private static Assembly App
        {
            get
            {
                if (_app == null)
                {
                    _app = AppDomain.CurrentDomain.GetAssemblies().FirstOrDefault(a => a.GetName().Name == ProgramAssembly)
                           ?? Assembly.Load(ProgramAssembly);
                }
                return _app;
            }
        }

        public static string NodeStatusPrefix { get { return AppString("NodeStatusMessageType"); } }
        public static string GatewayStatusPrefix { get { return AppString("GatewayStatusMessageType"); } }
        public static byte DataPacketType { get { return HexByte(AppString("DataPacketType")); } }
        public static byte PayloadDetail { get { return HexByte(AppString("PayloadDetail")); } }

        private static string AppString(string name)
        {
            Type strings = App.GetType("Support.AppStrings");
            MethodInfo m = strings == null ? null : strings.GetMethod(name, BindingFlags.Public | BindingFlags.Static, null, Type.EmptyTypes, null);
            if (m == null) throw new MissingProgramCodeException("Support.AppStrings." + name);
            return (string)m.Invoke(null, null);
        }

        /// <summary>The name of a value of one of GenDef's enums (e.g. "Command", 16 gives "_START_LAMP_TEST"), or null.</summary>
        public static string GenDefName(string enumName, byte value)
        {
            Type type = App.GetType("DradeTor.GenDef+" + enumName);
            if (type == null) throw new MissingProgramCodeException("GenDef." + enumName);
            return Enum.GetName(type, Enum.ToObject(type, value));
        }

        private static byte HexByte(string text)
        {
            return byte.Parse(text, NumberStyles.HexNumber, CultureInfo.InvariantCulture);
        }

        private static Type FindType(string name)
        {
            foreach (Assembly assembly in new[] { App }.Concat(AppDomain.CurrentDomain.GetAssemblies().Where(a => a != App && !a.IsDynamic)))
            {
                Type[] types;
                try
                {
                    types = assembly.GetTypes();
                }
                catch (ReflectionTypeLoadException ex)
                {
                    types = ex.Types.Where(t => t != null).ToArray();
                }
                Type found = types.FirstOrDefault(t => t.Name == name);
                if (found != null) return found;
            }
            throw new MissingProgramCodeException(name);
        }

        private static byte[] CallCtu(string method, byte[] data)
        {
            MethodInfo m = FindType("CTU_Encrypt").GetMethod(method, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static);
            if (m == null) throw new MissingProgramCodeException("CTU_Encrypt." + method);
            return (byte[])m.Invoke(null, new object[] { data });
        }

        /// <summary>
        /// Encrypts as the program's sending side does: one byte is appended, the buffer goes through
        /// CTU_Encrypt.EncryptBuffer, and the last output byte is dropped.
        /// </summary>
        public static byte[] Encrypt(byte[] plain)
        {
            var padded = new byte[plain.Length + 1];
            Array.Copy(plain, padded, plain.Length);
            byte[] output = CallCtu("EncryptBuffer", padded);
            return output.Take(plain.Length).ToArray();
        }

        /// <summary>Decrypts as the program's receiving side does (LuminaireCommPack): append one byte, CTU_Decrypt, drop the last.</summary>
        public static byte[] Decrypt(byte[] wire)
        {
            var padded = new byte[wire.Length + 1];
            Array.Copy(wire, padded, wire.Length);
            byte[] output = CallCtu("CTU_Decrypt", padded);
            return output.Take(wire.Length).ToArray();
        }

        /// <summary>The program's Encrypt.Hash (the custom command's key and IV).</summary>
        public static byte[] Hash(byte[] first, byte[] second)
        {
            MethodInfo m = FindType("Encrypt").GetMethod("Hash", BindingFlags.Public | BindingFlags.Static);
            if (m == null) throw new MissingProgramCodeException("Encrypt.Hash");
            return (byte[])m.Invoke(null, new object[] { first, second });
        }

        /// <summary>The number of a status field, from the program's enum of that name (e.g. "Ixneria_Status_Fields_Identifiers", "STATUS").</summary>
        public static byte Field(string enumName, string member)
        {
            Type type = FindType(enumName);
            object value;
            if (type.IsEnum)
            {
                value = Enum.Parse(type, member);
            }
            else
            {
                // A module or class of constants.
                FieldInfo f = type.GetField(member, BindingFlags.Public | BindingFlags.NonPublic | BindingFlags.Static);
                if (f == null) throw new MissingProgramCodeException(enumName + "." + member);
                value = f.GetValue(null);
            }
            return Convert.ToByte(value, CultureInfo.InvariantCulture);
        }

        public static string CommandName(byte cmd)
        {
            return GenDefName("Command", cmd) ?? "command " + cmd;
        }

        public static string GatewayCommandName(byte cmd)
        {
            return GenDefName("GatewayCommand", cmd) ?? "command " + cmd;
        }
    }

    /// <summary>A part of the program that the stand-in uses is not in the program's build yet.</summary>
    public class MissingProgramCodeException : Exception
    {
        public MissingProgramCodeException(string name)
            : base(name + " is not in the program's build (build DradeTor/src/App.vbproj)")
        {
        }
    }
}
