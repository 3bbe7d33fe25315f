// WinForms is driven from one thread: the test collections run one after another.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]
