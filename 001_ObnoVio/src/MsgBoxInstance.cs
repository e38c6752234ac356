using System;
using System.Reflection;
using System.Windows.Forms;

namespace ObnoVio
{
    /// <summary>
    /// MessageBox class'ı kullanıldığı uygulamayı durdurmaktadır. Dolayısıyla MessageBox metodları kullanılmamalıdır.<br />
    /// Uygulamayı durdurmadan bilgi mesajı kullanıcıya göstermek için bu class'dan yaralanılabilir.
    /// </summary>
    public sealed class MsgBoxInstance
    {
        /// <summary>
        /// staticType must declare a public static method with parameters (string, string,
        /// MessageBoxButtons, MessageBoxIcon) under the name passed to Call.
        /// </summary>
        public MsgBoxInstance(Type staticType)
        {
            StaticObject = staticType;
        }

        public Type StaticObject
        {
            get; private set;
        }

        public object Call(string name, params object[] parameters)
        {
            // GetMethod matches public methods with this exact signature only. If none exists,
            // mInfo is null and Invoke throws NullReferenceException.
            MethodInfo mInfo = StaticObject.GetMethod(name, new Type[] { typeof(string), typeof(string), typeof(MessageBoxButtons), typeof(MessageBoxIcon) });
            return mInfo.Invoke(StaticObject, parameters);
        }

        public object Call(string name)
        {
            return Call(name, new object[4]);
        }
    }
}
