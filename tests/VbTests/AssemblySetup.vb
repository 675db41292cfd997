' Windows Forms under Mono is not thread-safe: the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
