' The tests open forms and load the program's assemblies; under Mono that is run one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
