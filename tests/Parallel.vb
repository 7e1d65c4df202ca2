' The form tests share Console.Out and the display, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
