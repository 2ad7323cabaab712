# Builds the stand-ins, every part, the examples and the tests; `make test` runs all the tests.
export LD_LIBRARY_PATH := $(CURDIR)/stubs/bin
export MONO_IOMAP := all
NUGET := $(shell dotnet nuget locals global-packages -l | sed 's/^global-packages: //')
XUNIT := mono $(NUGET)/xunit.runner.console/2.9.3/tools/net472/xunit.console.exe
TESTS := 002_DCMlib/tests/bin/Release/net48/DCMlib.Tests.dll 003_ASCOMSolviRa/tests/bin/Release/net48/ASCOMSolviRa.Tests.dll
EXE_DIR := 003_ASCOMSolviRa/src/bin/Release/net48
# Mono keeps the program's user settings in a folder named after a hash of the exe's address.
USER_CONFIG = $(HOME)/.local/share/ASCOM.SolviRa/ASCOM.SolviRa.exe_Url_$(shell printf 'file://%s' "$(CURDIR)/$(EXE_DIR)/ASCOM.SolviRa.exe" | sha1sum | cut -c1-40)/user.config

all: stubs
	dotnet build -c Release -v q -nologo 002_DCMlib/tests/DCMlib.Tests.csproj
	dotnet build -c Release -v q -nologo 002_DCMlib/example/DcmExample.csproj
	dotnet build -c Release -v q -nologo 001_TheSky6Library/src/TheSky6Library.csproj
	dotnet build -c Release -v q -nologo 003_ASCOMSolviRa/tests/ASCOMSolviRa.Tests.vbproj

stubs: stubs/bin/libftd2xx.so stubs/bin/libk8055d.so stubs/bin/libavicap32.so stubs/bin/libuser32.so

stubs/bin/libuser32.so: stubs/user32.c stubs/bin/libavicap32.so
	gcc -shared -fPIC -Wall -O2 -o $@ $< -Lstubs/bin -lavicap32 -Wl,-rpath,'$$ORIGIN'

stubs/bin/lib%.so: stubs/%.c
	mkdir -p stubs/bin
	gcc -shared -fPIC -Wall -O2 -o $@ $<

test: all
	$(XUNIT) $(TESTS) -noshadow -parallel none

# On Windows the installer's batch registers the driver at the first start
# (InstallDllAndRegister); here that step is recorded as done beforehand.
start: all
	test -f "$(USER_CONFIG)" || { mkdir -p "$(dir $(USER_CONFIG))" && cp 003_ASCOMSolviRa/registered.user.config "$(USER_CONFIG)"; }
	cd $(EXE_DIR) && mono ASCOM.SolviRa.exe

example-dcm: all
	mono 002_DCMlib/example/bin/Release/net48/DcmExample.exe

.PHONY: all stubs test start example-dcm
