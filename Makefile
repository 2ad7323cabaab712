# Builds the stand-ins, every part, the examples and the tests; `make test` runs all the tests.
export LD_LIBRARY_PATH := $(CURDIR)/stubs/bin
export MONO_IOMAP := all
NUGET := $(shell dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
XUNIT := mono $(NUGET)/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
TESTS := 002_DCMlib/tests/bin/Release/net48/DCMlib.Tests.dll

all: stubs
	dotnet build -c Release -v q -nologo 002_DCMlib/tests/DCMlib.Tests.csproj
	dotnet build -c Release -v q -nologo 002_DCMlib/example/DcmExample.csproj
	dotnet build -c Release -v q -nologo 001_TheSky6Library/src/TheSky6Library.csproj

stubs: stubs/bin/libftd2xx.so

stubs/bin/lib%.so: stubs/%.c
	mkdir -p stubs/bin
	gcc -shared -fPIC -Wall -O2 -o $@ $<

test: all
	$(XUNIT) $(TESTS) -noshadow -parallel none

example-dcm: all
	mono 002_DCMlib/example/bin/Release/net48/DcmExample.exe

.PHONY: all stubs test example-dcm
