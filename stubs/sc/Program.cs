// Stand-in for Windows' service control manager command `sc`, which this machine lacks. It does
// the work on the service keys under HKLM\SYSTEM\CurrentControlSet\Services (Mono's emulated
// registry) and keeps each service's running state under HKLM\SYSTEM\CurrentControlSet\Control\
// StandInRunning. Verbs: query, start, stop, config <name> start= auto|demand|disabled, delete,
// create <name> binPath= <path> [DisplayName= <text>] [start= ...] [obj= <account>], description.
using System;
using Microsoft.Win32;

static class Program
{
    const string ServicesKey = @"SYSTEM\CurrentControlSet\Services";
    const string RunningKey = @"SYSTEM\CurrentControlSet\Control\StandInRunning";

    static int Fail(string call, int code, string message)
    {
        Console.WriteLine("[SC] " + call + " FAILED " + code + ":\n\n" + message);
        return code;
    }

    static string Option(string[] args, string name, string fallback)
    {
        for (int i = 2; i + 1 < args.Length; i++)
            if (string.Equals(args[i], name, StringComparison.OrdinalIgnoreCase)) return args[i + 1];
        return fallback;
    }

    static int Main(string[] args)
    {
        if (args.Length < 2)
        {
            Console.WriteLine("Usage: sc <query|start|stop|config|delete|create|description> <service> [options]");
            return 87;
        }
        string verb = args[0].ToLowerInvariant(), name = args[1].ToLowerInvariant();
        RegistryKey services = Registry.LocalMachine.CreateSubKey(ServicesKey);
        RegistryKey running = Registry.LocalMachine.CreateSubKey(RunningKey);
        RegistryKey service = services.OpenSubKey(name, true);
        if (verb == "create")
        {
            if (service != null) return Fail("CreateService", 1073, "The specified service already exists.");
            service = services.CreateSubKey(name);
            service.SetValue("ImagePath", Option(args, "binPath=", ""));
            service.SetValue("DisplayName", Option(args, "DisplayName=", name));
            service.SetValue("ObjectName", Option(args, "obj=", "LocalSystem"));
            service.SetValue("Start", Array.IndexOf(new[] { "boot", "system", "auto", "demand", "disabled" }, Option(args, "start=", "demand")), RegistryValueKind.DWord);
            Console.WriteLine("[SC] CreateService SUCCESS");
            return 0;
        }
        if (service == null)
            return Fail("OpenService", 1060, "The specified service does not exist as an installed service.");
        bool isRunning = running.GetValue(name) != null;
        switch (verb)
        {
            case "query":
                // The real sc query also prints WIN32_EXIT_CODE, SERVICE_EXIT_CODE, CHECKPOINT and
                // WAIT_HINT lines. This prints only the name, type and state.
                Console.WriteLine("\nSERVICE_NAME: " + name + "\n        TYPE               : 10  WIN32_OWN_PROCESS\n        STATE              : " + (isRunning ? "4  RUNNING" : "1  STOPPED"));
                return 0;
            case "start":
                if (isRunning) return Fail("StartService", 1056, "An instance of the service is already running.");
                if (Convert.ToInt32(service.GetValue("Start", 3)) == 4)
                    return Fail("StartService", 1058, "The service cannot be started, either because it is disabled or because it has no enabled devices associated with it.");
                // Starting here only records a flag under the running key, and no process is
                // launched. The real sc start has the service control manager run the service.
                running.SetValue(name, 1, RegistryValueKind.DWord);
                Console.WriteLine("\nSERVICE_NAME: " + name + "\n        STATE              : 2  START_PENDING");
                return 0;
            case "stop":
                if (!isRunning) return Fail("ControlService", 1062, "The service has not been started.");
                running.DeleteValue(name, false);
                Console.WriteLine("\nSERVICE_NAME: " + name + "\n        STATE              : 3  STOP_PENDING");
                return 0;
            case "config":
                int start = Array.IndexOf(new[] { "boot", "system", "auto", "demand", "disabled" }, Option(args, "start=", ""));
                if (start < 0) return Fail("ChangeServiceConfig", 87, "The parameter is incorrect.");
                service.SetValue("Start", start, RegistryValueKind.DWord);
                Console.WriteLine("[SC] ChangeServiceConfig SUCCESS");
                return 0;
            case "description":
                service.SetValue("Description", args.Length > 2 ? args[2] : "");
                Console.WriteLine("[SC] ChangeServiceConfig2 SUCCESS");
                return 0;
            case "delete":
                service.Close();
                // The key is removed at once, even while the service is flagged as running. The
                // real sc delete only marks the service, which is removed once it has stopped and
                // its handles are closed.
                services.DeleteSubKeyTree(name);
                running.DeleteValue(name, false);
                Console.WriteLine("[SC] DeleteService SUCCESS");
                return 0;
        }
        return Fail(verb, 87, "The parameter is incorrect.");
    }
}
