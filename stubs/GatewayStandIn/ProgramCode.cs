// Part of the gateway stand-in (see Program.cs): the program's own code that the stand-in uses, so
// that both sides agree by construction. The packet values come from Support.AppStrings and the
// command numbers from GenDef (compiled against the program). CTU_Encrypt and the status field
// numbers (Ixneria_Status_Fields_Identifiers for luminaires, PID.Extender_* for extenders) are
// looked up by name in the program's assembly when first needed, so the stand-in builds before
// they land in the program and uses them as soon as they do. Types are looked for in the program's
// assembly first, then in the other assemblies loaded in the same process.
using System;
using System.Globalization;
using System.Linq;
using System.Reflection;

namespace GatewayStandIn
{
    internal static class ProgramCode
    {
        private static readonly Assembly App = typeof(Support.AppStrings).Assembly;

        public static string NodeStatusPrefix { get { return Support.AppStrings.NodeStatusMessageType(); } }
        public static string GatewayStatusPrefix { get { return Support.AppStrings.GatewayStatusMessageType(); } }
        public static byte DataPacketType { get { return HexByte(Support.AppStrings.DataPacketType()); } }
        public static byte PayloadDetail { get { return HexByte(Support.AppStrings.PayloadDetail()); } }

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
            return Enum.IsDefined(typeof(DradeTor.GenDef.Command), cmd) ? ((DradeTor.GenDef.Command)cmd).ToString() : "command " + cmd;
        }

        public static string GatewayCommandName(byte cmd)
        {
            return Enum.IsDefined(typeof(DradeTor.GenDef.GatewayCommand), cmd) ? ((DradeTor.GenDef.GatewayCommand)cmd).ToString() : "command " + cmd;
        }
    }

    /// <summary>A part of the program that the stand-in uses is not in the program's build yet.</summary>
    internal class MissingProgramCodeException : Exception
    {
        public MissingProgramCodeException(string name)
            : base(name + " is not in the program's build yet (build 002_DradeTor/src/App.vbproj once it has landed)")
        {
        }
    }
}
